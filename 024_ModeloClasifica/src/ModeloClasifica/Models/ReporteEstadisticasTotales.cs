/*
 * For each Mes, Año and ImportExport, holds totals of ValorAduanaDolar, CantidadBultos and
 * PesoBrutoBultos as non-nullable doubles that default to 0.
 */
namespace ModeloClasifica.Models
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
