/*
 * Plain data holder pairing a numeric ID with a block of text.
 */
namespace ModeloClasifica.Models
{
    public class ReglaInterpretacion
    {
        public int ID { get; set; }

        public string Texto { get; set; }
    }
}
