/*
 * Plain data holder with an integer ID and a Nombre string.
 */
namespace ModeloClasifica.Models
{
    public class CondicionVenta
    {
        public int ID { get; set; }
        public string Nombre { get; set; }
    }
}
