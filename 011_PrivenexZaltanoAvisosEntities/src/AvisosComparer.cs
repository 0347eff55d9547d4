/*
 * Orders Avisos entities by one chosen column, passing that column's enum name to an
 * EntityPropertyComparer on each comparison.
 */
#region Using Directives

using System.Collections;
using System.Collections.Generic;
using System.Xml.Serialization;

using Privenex.ZaltanoAvisos.Entities;
using Privenex.ZaltanoAvisos.Entities.Validation;
#endregion

namespace Privenex.ZaltanoAvisos.Entities
{
	/// <summary>
	/// Comparer for the Privenex.ZaltanoAvisos.Entities.AvisosBase class
	/// </summary>
	public class AvisosComparer : System.Collections.Generic.IComparer<Avisos>
	{
		/// <summary>
		/// Stays default(AvisosColumn) when the parameterless constructor is used and
		/// WhichComparison is never set.
		/// </summary>
		AvisosColumn whichComparison;

		public AvisosComparer()
		{ }

		public AvisosComparer(AvisosColumn column)
		{
			this.whichComparison = column;
		}
		
		public bool Equals(Avisos a, Avisos b)
		{
			return Compare(a, b) == 0;
		}

		/// <summary>
		/// A null entity throws NullReferenceException.
		/// </summary>
		public int GetHashCode(Avisos entity)
		{
			return entity.GetHashCode();
		}
		
		public int Compare(Avisos a, Avisos b)
		{
			// A new comparer is built on every call, so a change to WhichComparison applies from
			// the next comparison.
			EntityPropertyComparer epc = new EntityPropertyComparer(this.whichComparison.ToString());
			return epc.Compare(a, b);
		}

		public AvisosColumn WhichComparison 
		{
		get {return this.whichComparison;}
		set {this.whichComparison = value;}
		}
	}
}
