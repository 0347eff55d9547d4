/*
 * Data holder with a Nombre and a Texto, plus two text fields, ObligacionesComprador and
 * ObligacionesVendedor.
 */
namespace ModeloClasifica.Models
{
    public class Incoterm
    {
        public int ID { get; set; }
        public string Nombre { get; set; }
        public string Texto { get; set; }
        public string ObligacionesComprador { get; set; }
        public string ObligacionesVendedor { get; set; }
    }
}
