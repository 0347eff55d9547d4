using System.Collections;

namespace Privenex.ZaltanoAvisos.Entities
{
	/// <summary>
	/// Defines a copy operation that keeps track of copies already made.
	/// </summary>
	public interface ICloneableEx
	{
		/// <summary>
		/// Creates a copy of this instance.
		/// </summary>
		/// <param name="existingCopies">A dictionary of copies that have already been made, indexed by the original objects.</param>
		/// <returns>The copy.</returns>
		object Clone(IDictionary existingCopies);
	}
}
