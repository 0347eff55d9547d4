/*
 * One row of a Despacho listing. Every field, including the dates and MontoFOB, is text, unlike
 * DespachoViewLista, where MontoFOB is a nullable double.
 */
namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class DespachoListaView
    {
        public int ID { get; set; }
        public string Numero { get; set; }
        public string FechaOficializacion { get; set; }
        public string FechaEmbarque { get; set; }
        public string CondVenta { get; set; }
        public string Estado { get; set; }
        public string DivisaFOB { get; set; }
        public string MontoFOB { get; set; }
        public string Aduana { get; set; }

    }
}
