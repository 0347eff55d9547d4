/*
 * Entity for one sub-item of a declaration item, keyed by Despacho, Item and SubItem, with FOB
 * dollars, units and unit price.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using Privenex.Clasifica.Modelo.ViewModels;

namespace Privenex.Clasifica.Modelo.Models
{
	public class SubItemsDespachos
	{
		[Key]
		[Column(Order = 0)]
		public string Despacho { get; set; }
		[Key]
		[Column(Order = 1)]
		public int Item { get; set; }
		[Key]
		[Column(Order = 2)]
		public int SubItem { get; set; }
		public double? FobDol { get; set; }
		public double? TotalUnid { get; set; }
		public double? PrecioUnitario { get; set; }
		public string Fecha { get; set; }
		/// <summary>
		/// Sends SubItem and the three amounts to the view as strings; a null amount becomes empty,
		/// and SubItem 2 becomes "2".
		/// </summary>
		public SubItemsDespachosView GetView()
		{
			return new SubItemsDespachosView
			{
				SubItem = this.SubItem.ToString(),
				FobDol = this.FobDol.ToString(),
				PrecioUnitario = this.PrecioUnitario.ToString(),
				TotalUnid = this.TotalUnid.ToString(),
			};
		}
	}
}
