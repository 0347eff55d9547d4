/*
 * Incoterm entity holding its name, its description and the obligations of buyer and seller.
 */
using System.ComponentModel.DataAnnotations;

namespace Privenex.Clasifica.Modelo.Models
{
	public class Incoterm
	{
		public int ID { get; set; }
		public string Nombre { get; set; }
		/// <summary>
		/// DataType.Html marks the text as HTML for display templates; it adds no validation.
		/// </summary>
		[DataType(DataType.Html)]
		public string Texto { get; set; }
		[DataType(DataType.Html)]
		public string ObligacionesComprador { get; set; }
		[DataType(DataType.Html)]
		public string ObligacionesVendedor { get; set; }
	}
}
