using System;
using System.Collections.Generic;

namespace Privenex.ZaltanoAvisos.Data
{
	/// <summary>Whether a row the provider reads again overwrites the tracked entity.</summary>
	public enum LoadPolicy
	{
		/// <summary>Only unchanged entities are refreshed, local edits are kept.</summary>
		PreserveChanges,
		/// <summary>Entities with local edits are overwritten by the database values.</summary>
		DiscardChanges
	}

	/// <summary>How the child types given to a deep load are read.</summary>
	public enum DeepLoadType
	{
		/// <summary>Load only the given child types.</summary>
		IncludeChildren,
		/// <summary>Load every child type except the given ones.</summary>
		ExcludeChildren
	}

	/// <summary>How the child types given to a deep save are read.</summary>
	public enum DeepSaveType
	{
		IncludeChildren,
		ExcludeChildren
	}

	/// <summary>
	/// The state of one deep load or save: the child types named, the relations already followed
	/// (so a cycle stops) and whether the child collections of the entity being loaded are skipped.
	/// </summary>
	public class DeepSession
	{
		private readonly HashSet<string> visited = new HashSet<string>();

		public bool SkipChildren { get; set; }

		/// <summary>The child types the deep call named (none: every relation).</summary>
		public Type[] ChildTypes { get; set; }

		/// <summary>True the first time a relation key is seen in this session.</summary>
		public bool Visit(string key)
		{
			return visited.Add(key);
		}
	}
}
