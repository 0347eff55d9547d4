/*
 * Stores a text for a suffix attached to a position code.
 */
namespace ModeloClasifica.Models
{
    public class SufijoNCM
    {
        public int ID { get; set; }

        public string Posicion { get; set; }

        public string Sufijo { get; set; }

        public string Texto { get; set; }
    }
}
