using System.Collections;
using System.Collections.Generic;
using System.Xml.Serialization;



namespace Privenex.ZaltanoAvisos.Entities
{
	/// <summary>
	/// The interface contract for Entity Primary Key types.
	/// </summary>
	/// <remarks>Enables support for dictionary-based conversions for building WHERE clauses for query execution.</remarks>
	public partial interface IEntityKey
	{
		/// <summary>
		/// Dynamically loads the key data from the values Dictionary.
		/// </summary>
		void Load(IDictionary values);
				
		/// <summary>
		/// Converts this object to a Dictionary of values used to build queries.
		/// </summary>
		IDictionary ToDictionary();
	}//End interface
	
}
