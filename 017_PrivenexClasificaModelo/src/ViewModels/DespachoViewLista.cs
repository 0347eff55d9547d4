
/*
 * A compact Despacho row whose MontoFOB is a nullable double, so a missing amount reads as null
 * rather than as empty text.
 */
namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class DespachoViewLista
    {
        public string Numero { get; set; }
        public string FechaOficializacion { get; set; }
        public string FechaEmbarque { get; set; }
        public string CondVenta { get; set; }
        public string Aduana { get; set; }
        public string Estado { get; set; }
        public string DivisaFOB { get; set; }
        public double? MontoFOB { get; set; }
    }
}
