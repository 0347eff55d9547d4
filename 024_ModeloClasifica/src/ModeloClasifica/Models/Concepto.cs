/*
 * Data holder for an entry with an ID, a Codigo and a Nombre; it has no logic.
 */
namespace ModeloClasifica.Models
{
    public class Concepto
    {
        public int ID { get; set; }
        public string Codigo { get; set; }
        public string Nombre { get; set; }
    }
}
