/*
 * Record holding an integer key and a single ArancelesAplicados flag.
 */
namespace ModeloClasifica.Models.Intelligence
{
    public class TareasServicio
    {
        public int ID { get; set; }
        public bool ArancelesAplicados { get; set; }
    }
}
