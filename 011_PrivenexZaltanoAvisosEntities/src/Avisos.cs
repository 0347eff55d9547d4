#pragma warning disable 1591

using System;

namespace Privenex.ZaltanoAvisos.Entities
{
	/// <summary>
	/// Maps to the Avisos table. All behaviour comes from AvisosBase, and this class adds only a
	/// constructor.
	/// </summary>
	[Serializable()]
	[CLSCompliant(true)]
	// <summary>
	// This is a strong typed Entity class that
	// maps to the 'Avisos' table.
	// </summary>
	public class Avisos
		: Privenex.ZaltanoAvisos.Entities.AvisosBase
	{
		#region Constructors
		/// <summary>
		/// Parameter-less constructor
		/// </summary>
		public Avisos() : base(){}
		#endregion
	}
}

#pragma warning restore 1591
