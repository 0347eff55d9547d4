/*
 * Orders Catalogo entities by one column, handing that column's enum name to a fresh
 * EntityPropertyComparer on every call.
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
	/// Comparer for the Privenex.ZaltanoAvisos.Entities.CatalogoBase class
	/// </summary>
	public class CatalogoComparer : System.Collections.Generic.IComparer<Catalogo>
	{
		/// <summary>
		/// Stays default(CatalogoColumn) when the parameterless constructor is used and
		/// WhichComparison is never assigned.
		/// </summary>
		CatalogoColumn whichComparison;

		public CatalogoComparer()
		{ }

		public CatalogoComparer(CatalogoColumn column)
		{
			this.whichComparison = column;
		}
		
		/// <summary>
		/// This is not part of IComparer. Two entities count as equal when the selected column
		/// compares as 0.
		/// </summary>
		public bool Equals(Catalogo a, Catalogo b)
		{
			return Compare(a, b) == 0;
		}

		public int GetHashCode(Catalogo entity)
		{
			// A null entity throws NullReferenceException.
			return entity.GetHashCode();
		}
		
		public int Compare(Catalogo a, Catalogo b)
		{
			EntityPropertyComparer epc = new EntityPropertyComparer(this.whichComparison.ToString());
			return epc.Compare(a, b);
		}

		public CatalogoColumn WhichComparison 
		{
		get {return this.whichComparison;}
		set {this.whichComparison = value;}
		}
	}
}
