/*
 * A message with an ID, Usuario text, Texto and a Fecha already formatted as text.
 */
namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class MensajeView
    {
        public int ID { get; set; }
        public string Usuario { get; set; }
        public string Texto { get; set; }
        public string Fecha { get ; set; }
    }
}
