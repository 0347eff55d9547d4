/*
 * Count per Mes, Año, ImportExport and Transporte, in the same shape as the other Reporte classes.
 */
namespace ModeloClasifica.Models
{
    public class ReporteEstadisticasTransportes
    {
        public int ID { get; set; }
        public int Mes { get; set; }
        public int Año { get; set; }
        public string ImportExport { get; set; }
        public string Transporte { get; set; }
        public int Cantidad { get; set; }
    }
}
