/*
 * Simple record pairing an integer key with a message string.
 */
namespace ModeloClasifica.Models.Intelligence
{
    public class Log
    {
        public int ID { get; set; }
        public string Mensaje { get; set; }
    }
}
