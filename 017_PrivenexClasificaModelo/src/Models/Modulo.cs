/*
 * Plain data holder pairing an integer ID with a Nombre string; it has no behavior.
 */
namespace Privenex.Clasifica.Modelo.Models
{
    public class Modulo
    {
        public int ID { get; set; }
        public string Nombre { get; set; }
    }
}
