/*
 * Data holder with an integer ID, a Nombre and a Descripcion.
 */
namespace ModeloClasifica.Models
{
    public class Ventaja
    {
        public int ID { get; set; }
        public string Nombre { get; set; }
        public string Descripcion { get; set; }
    }
}
