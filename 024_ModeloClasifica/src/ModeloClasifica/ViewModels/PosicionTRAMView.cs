/*
 * Carries an ID, a Posicion and its Texto.
 */
namespace ModeloClasifica.ViewModels
{
    public class PosicionTRAMView
    {
        public int ID { get; set; }
        public string Posicion { get; set; }
        public string Texto { get; set; }
    }
}
