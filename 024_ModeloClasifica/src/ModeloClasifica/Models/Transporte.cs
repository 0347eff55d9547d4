/*
 * Data holder for an entry with an ID, a Codigo and a Nombre.
 */
namespace ModeloClasifica.Models
{
    public class Transporte
    {
        public int ID { get; set; }
        public string Codigo { get; set; }
        public string Nombre { get; set; }
    }
}
