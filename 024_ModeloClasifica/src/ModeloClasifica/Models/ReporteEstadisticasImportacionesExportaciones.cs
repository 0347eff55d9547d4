/*
 * Count per Mes, Año and ImportExport only, held as an int Cantidad.
 */
namespace ModeloClasifica.Models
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
