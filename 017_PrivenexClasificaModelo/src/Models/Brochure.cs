/*
 * Named brochure whose sections are the TituloBrochure rows in Titulos.
 */
using System.Collections.Generic;

namespace Privenex.Clasifica.Modelo.Models
{
	public class Brochure
	{
		public int ID { get; set; }
		public string Nombre { get; set; }
		public virtual ICollection<TituloBrochure> Titulos { get; set; }
	}
}
