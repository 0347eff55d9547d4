/*
 * Plain data holder pairing a numeric ID with a name.
 */
namespace ModeloClasifica.Models
{
    public class RubroObservacion
    {
        public int ID { get; set; }

        public string Nombre { get; set; }
    }
}
