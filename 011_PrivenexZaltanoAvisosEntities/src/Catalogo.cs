#region Using Directives

using System;
using System.Xml.Serialization;

using Privenex.ZaltanoAvisos.Entities.Validation;
using Privenex.ZaltanoAvisos.Entities;

#endregion

namespace Privenex.ZaltanoAvisos.Entities
{
	/// <summary>
	/// This object represents the properties and methods of a Catalogo object.
	/// </summary>
	[Serializable, CLSCompliant(true)]
	public class Catalogo : CatalogoBase
	{
		#region Constructors
		/// <summary>
		/// Initializes a new instance of the <see cref="Catalogo"/> class.
		/// </summary>		
		public Catalogo():base(){}

		#endregion	Constructors

	} // End Class
} // End namespace
