/*
 * Count per Mes, Año, ImportExport and PosicionArancelaria. Mes and Año are separate ints, not a
 * date.
 */
namespace ModeloClasifica.Models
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
