#region Using Directives

using System;
using System.Xml.Serialization;

using Privenex.ZaltanoAvisos.Entities.Validation;
using Privenex.ZaltanoAvisos.Entities;

#endregion

namespace Privenex.ZaltanoAvisos.Entities
{
	/// <summary>
	/// This object represents the properties and methods of a Catarticulos object.
	/// </summary>
	[Serializable, CLSCompliant(true)]
	public class Catarticulos : CatarticulosBase
	{
		#region Constructors
		/// <summary>
		/// Initializes a new instance of the <see cref="Catarticulos"/> class.
		/// </summary>		
		public Catarticulos():base(){}

		#endregion	Constructors

	} // End Class
} // End namespace
