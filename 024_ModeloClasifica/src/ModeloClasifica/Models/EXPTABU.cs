/*
 * Flat record of aggregated figures. It has string keys such as AñoMesOficializacion,
 * AduanaOficializacion and PosicionArancelaria, plus three Sumatoria totals.
 */
namespace ModeloClasifica.Models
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
        /// The Sumatoria fields are nullable, so a missing total stays null instead of reading as
        /// 0.
        /// </summary>
        public double? SumatoriaCantUnidades { get; set; }
        public double? SumatoriaValorFOB { get; set; }
        public double? SumatoriaKgNetos { get; set; }
        public string Fecha { get; set; }
    }
}
