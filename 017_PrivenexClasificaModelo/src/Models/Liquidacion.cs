/*
 * Entity for one settlement concept on a declaration item, holding the concept, value, obligation,
 * amount, taxable base and coefficient, keyed by ID, Despacho and Item.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using Privenex.Clasifica.Modelo.ViewModels;

namespace Privenex.Clasifica.Modelo.Models
{
	public class Liquidacion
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
		public string Concepto { get; set; }
		public string ValorConcepto { get; set; }
		public string Obligacion { get; set; }
		public string Desconocido1 { get; set; }
		public double? Importe { get; set; }
		public double? BaseImponibleConcepto { get; set; }
		public double? CoeficienteConcepto { get; set; }
		public string Fecha { get; set; }
		/// <summary>
		/// Builds the view field by field. Importe, BaseImponibleConcepto and CoeficienteConcepto
		/// become strings, empty when null, so Importe = 150.25 gives "150.25" under a culture with
		/// a period decimal separator. The key columns and Desconocido1 are not copied.
		/// </summary>
		public LiquidacionView GetView()
		{
			LiquidacionView m = new LiquidacionView();
			m.BaseImponibleConcepto = this.BaseImponibleConcepto.ToString();
			m.CoeficienteConcepto = this.CoeficienteConcepto.ToString();
			m.Concepto = this.Concepto;
			m.Fecha = this.Fecha;
			m.Importe = this.Importe.ToString();
			m.Obligacion = this.Obligacion;
			m.ValorConcepto = this.ValorConcepto;
			return m;
		}
		
	}
}
