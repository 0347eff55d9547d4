/*
 * Count per Mes, Año, ImportExport and Aduana; Cantidad is an int that defaults to 0.
 */
namespace ModeloClasifica.Models
{
    public class ReporteEstadisticasAduanas
    {
        public int ID { get; set; }
        public int Mes { get; set; }
        public int Año { get; set; }
        public string ImportExport { get; set; }
        public string Aduana { get; set; }
        public int Cantidad { get; set; }
    }
}
