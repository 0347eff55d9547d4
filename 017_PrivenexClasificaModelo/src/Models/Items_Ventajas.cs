/*
 * Entity for an advantage recorded against a declaration item, with a composite key of ID,
 * Despacho and Item.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using Privenex.Clasifica.Modelo.ViewModels;

namespace Privenex.Clasifica.Modelo.Models
{
	public class Items_Ventajas
	{
		[Key]
		[Column(Order = 0)]
		public int ID { get; set; }
		[Key]
		[Column(Order = 1)]
		public string Despacho { get; set; }
		[Key]
		[Column(Order = 2)]
		public int Item { get; set; }
		public string Ventaja { get; set; }
		public string Fecha { get; set; }
		/// <summary>
		/// Copies only Ventaja and Fecha into the view.
		/// </summary>
		public Items_VentajasView GetView()
		{
			return new Items_VentajasView
			{
				Ventaja = this.Ventaja,
				Fecha = this.Fecha,
			};
		}
	}
}
