/*
 * Monthly statistic row that holds a Cantidad for one Mes and Año, split only by the ImportExport
 * value.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using Privenex.Clasifica.Modelo.ViewModels;

namespace Privenex.Clasifica.Modelo.Models
{
	public class ReporteEstadisticasImportacionesExportaciones
	{
		public int ID { get; set; }
		public int Mes { get; set; }
		public int Año { get; set; }
		public string ImportExport { get; set; }
		public int Cantidad { get; set; }
	}
}
