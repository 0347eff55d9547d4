/*
 * Has the same fields as PosicionTRAMView: an ID, a Posicion and a Texto.
 */
namespace ModeloClasifica.ViewModels
{
    public class PosicionTRAMViewLista
    {
        public int ID { get; set; }
        public string Posicion { get; set; }
        public string Texto { get; set; }
    }
}
