/*
 * Holds a single ArancelesAplicados flag, keyed by ID.
 */
namespace Privenex.Clasifica.Modelo.Models.Intelligence
{
    public class TareasServicio
    {
        public int ID { get; set; }
        public bool ArancelesAplicados { get; set; }
    }
}
