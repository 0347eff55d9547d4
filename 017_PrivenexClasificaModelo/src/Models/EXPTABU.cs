/*
 * Entity for one aggregated export row: the period, customs office, regime, tariff position,
 * transport, destination and unit, with summed quantity, FOB value and net kilograms.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Privenex.Clasifica.Modelo.Models
{
	public class EXPTABU
	{
		public int ID { get; set; }
		public string AñoMesOficializacion { get; set; }
		public string AduanaOficializacion { get; set; }
		public string SubRegimen { get; set; }
		public string PosicionArancelaria { get; set; }
		public string ViaTransporte { get; set; }
		public string PaisDestino { get; set; }
		public string UnidadMedida { get; set; }
		/// <summary>
		/// The sums are nullable, so a missing total stays distinct from zero.
		/// </summary>
		public double? SumatoriaCantUnidades { get; set; }
		public double? SumatoriaValorFOB { get; set; }
		public double? SumatoriaKgNetos { get; set; }
		public string Fecha { get; set; }
	}
}
