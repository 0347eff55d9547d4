/*
 * A listing row with an ID, the Posicion text and a description.
 */
namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class PosicionALADIListaView
    {
        public int ID { get; set; }
        public string Posicion { get; set; }
        public string Texto { get; set; }
    }
}
