/*
 * A listing row for a norm with ID, Nombre, Titulo, Estado, Organismo and FechaPublicacion as
 * text.
 */
namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class NormaViewLista
    {
        public int ID { get; set; }
        public string Nombre { get; set; }
        public string Titulo { get; set; }
        public string Estado { get; set; }
        public string Organismo { get; set; }
        public string FechaPublicacion { get; set; }
    }
}
