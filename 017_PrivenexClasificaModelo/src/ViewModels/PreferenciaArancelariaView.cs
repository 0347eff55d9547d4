/*
 * A preference with an ID, a Tipo, a Valor kept as text, and free-form Observaciones.
 */
namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class PreferenciaArancelariaView
    {
        public int ID { get; set; }
        public string Tipo { get; set; }
        public string Valor { get; set; }

        public string Observaciones { get; set; }
    }
}
