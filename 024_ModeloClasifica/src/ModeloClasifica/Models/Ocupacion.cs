/*
 * Plain data holder with an integer ID and a Nombre.
 */
namespace ModeloClasifica.Models
{
    public class Ocupacion
    {
        public int ID { get; set; }
        public string Nombre { get; set; }
    }
}
