/*
 * A list row with an ID, a Fecha as text and a Titulo.
 */
namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class NoticiaListaView
    {
        public int ID { get; set; }
        public string Fecha { get; set; }
        public string Titulo { get; set; }
    }
}
