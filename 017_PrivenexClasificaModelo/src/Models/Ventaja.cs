/*
 * Record holding an integer ID, a name and a description string.
 */
namespace Privenex.Clasifica.Modelo.Models
{
    public class Ventaja
    {
        public int ID { get; set; }
        public string Nombre { get; set; }

        public string Descripcion { get; set; }
    }
}
