using System;
using System.Data;
using System.Xml.Serialization;

namespace Privenex.ZaltanoAvisos.Entities
{
	/// <summary>
	/// Enumerate the possible states of the entity.
	/// </summary>
	public enum EntityState
	{
		/// <summary>
		/// Unchanged is 0, so default(EntityState) reads as Unchanged.
		/// </summary>
		Unchanged = 0,
		Added = 1,
		Changed = 2,
		Deleted = 3
	}// End Enum.
}
