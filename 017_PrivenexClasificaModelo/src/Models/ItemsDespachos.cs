/*
 * Entity for one item line of a customs declaration, keyed by Despacho plus Item number, with
 * tariff positions, units, countries and currency amounts. GetView flattens it into an
 * ItemsDespachosView of strings for display.
 */
using System;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using Privenex.Clasifica.Modelo.ViewModels;

namespace Privenex.Clasifica.Modelo.Models
{
	public class ItemsDespachos
	{
		/// <summary>
		/// Composite key: Entity Framework needs the Column Order values to know that Despacho
		/// comes first and Item second, and one Despacho can hold many items.
		/// </summary>
		[Key]
		[Column(Order = 0)]
		public string Despacho { get; set; }
		[Key]
		[Column(Order = 1)]
		public int Item { get; set; }
		public string Destinacion { get; set; }
		public string PosicionArancelaria { get; set; }
		public string PosArancelariaGATTNALADIS { get; set; }
		public string Desconocido1 { get; set; }
		public string Tipo { get; set; }
		public string UnidadDeclaradaEstadisticas { get; set; }
		public double? CantUnidEstadisticas { get; set; }
		public string UnidadDeclarada { get; set; }
		public double? CantUnidades { get; set; }
		public double? AjusteIncluirDivisa { get; set; }
		public double? TotalKgNeto { get; set; }
		public string Desconocido2 { get; set; }
		public string PaisOrigen { get; set; }
		public string PaisDestino { get; set; }
		/// <summary>
		/// Saved as a SQL date column, which drops any time of day.
		/// </summary>
		[Column(TypeName = "Date")]
		public DateTime? FechaOficializacion { get; set; }
		public double? FOBTotalDivisa { get; set; }
		public double? FOBTotalDolar { get; set; }
		public double? Desconocido3 { get; set; }
		public double? Desconocido4 { get; set; }
		public double? Desconocido5 { get; set; }
		public double? ValorAduanaDivisa { get; set; }
		public double? ValorAduanaDolar { get; set; }
		public double? Desconocido6 { get; set; }
		public double? Desconocido7 { get; set; }
		public double? Desconocido8 { get; set; }
		public string Desconocido9 { get; set; }
		public double? Desconocido10 { get; set; }
		public string Fecha { get; set; }
		/// <summary>
		/// Carries only part of the item into the view: the tariff positions, countries, units, FOB
		/// totals, adjustment, Fecha and item number. Item 3 becomes "3", a null nullable double
		/// becomes an empty string, and other values format with the current culture.
		/// </summary>
		public ItemsDespachosView GetView()
		{
			return new ItemsDespachosView
			{
				AjusteIncluirDivisa = this.AjusteIncluirDivisa.ToString(),
				CantUnidades = this.CantUnidades.ToString(),
				CantUnidEstadisticas = this.CantUnidEstadisticas.ToString(),
				Destinacion = this.Destinacion,
				Fecha = this.Fecha,
				FOBTotalDivisa = this.FOBTotalDivisa.ToString(),
				FOBTotalDolar = this.FOBTotalDolar.ToString(),
				Item = this.Item.ToString(),
				PaisDestino = this.PaisDestino,
				PaisOrigen = this.PaisOrigen,
				PosArancelariaGATTNALADIS = this.PosArancelariaGATTNALADIS,
				PosicionArancelaria = this.PosicionArancelaria,
			};
		}
	}
}
