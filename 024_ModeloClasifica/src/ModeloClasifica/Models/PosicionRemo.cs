/*
 * Position code and its text, stored under an integer key.
 */
namespace ModeloClasifica.Models
{
    public class PosicionRemo
    {
        public int ID { get; set; }
        public string Posicion { get; set; }
        public string Texto { get; set; }
    }
}
