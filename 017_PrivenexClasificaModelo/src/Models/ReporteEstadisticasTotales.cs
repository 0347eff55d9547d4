/*
 * Monthly totals row for one Mes, Año and ImportExport value: customs value in dollars, package
 * count and gross package weight, held as non-nullable doubles that default to zero.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using Privenex.Clasifica.Modelo.ViewModels;

namespace Privenex.Clasifica.Modelo.Models
{
	public class ReporteEstadisticasTotales
	{
		public int ID { get; set; }
		public int Mes { get; set; }
		public int Año { get; set; }
		public string ImportExport { get; set; }
		public double ValorAduanaDolar { get; set; }
		public double CantidadBultos { get; set; }
		public double PesoBrutoBultos { get; set; }
	}
}
