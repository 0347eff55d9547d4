/*
 * Trade agreement entity with a number, a type from TipoAcuerdoComercial, and the country pairings
 * it covers.
 */
using System.Collections.Generic;

namespace Privenex.Clasifica.Modelo.Models
{
	public class AcuerdoComercial
	{
		public int ID { get; set; }
		public int Numero { get; set; }
		public int TipoID { get; set; }
		public virtual TipoAcuerdoComercial Tipo { get; set; }
		public virtual ICollection<AcuerdoPais> AcuerdoPais { get; set; }
	}
}
