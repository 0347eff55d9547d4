/*
 * Monthly statistic row that holds a Cantidad for one combination of Mes, Año, ImportExport and
 * PosicionArancelaria, with month and year as separate integers.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using Privenex.Clasifica.Modelo.ViewModels;

namespace Privenex.Clasifica.Modelo.Models
{
	public class ReporteEstadisticasPosicionesArancelarias
	{
		public int ID { get; set; }
		public int Mes { get; set; }
		public int Año { get; set; }
		public string ImportExport { get; set; }
		public string PosicionArancelaria { get; set; }
		public int Cantidad { get; set; }
	}
}
