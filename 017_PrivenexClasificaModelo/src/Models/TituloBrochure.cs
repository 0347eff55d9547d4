/*
 * Brochure section with a name and HTML text, optionally attached to a Brochure through
 * BrochureID.
 */
using System.ComponentModel.DataAnnotations;

namespace Privenex.Clasifica.Modelo.Models
{
	public class TituloBrochure
	{
		public int ID { get; set; }
		public string Nombre { get; set; }
		[DataType(DataType.Html)]
		public string Texto { get; set; }
		public int? BrochureID { get; set; }
		public virtual Brochure Brochure { get; set; }
	}
}
