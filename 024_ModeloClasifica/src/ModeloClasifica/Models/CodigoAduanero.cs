/*
 * Wraps a single Texto string; it has no ID and no behavior.
 */
namespace ModeloClasifica.Models
{
    public class CodigoAduanero
    {
        public string Texto { get; set; }
    }
}
