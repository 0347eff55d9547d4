/*
 * Data holder for an entry with an ID, a Codigo and a Nombre, with no behavior.
 */
namespace ModeloClasifica.Models
{
    public class Aduana
    {
        public int ID { get; set; }
        public string Codigo { get; set; }
        public string Nombre { get; set; }
    }
}
