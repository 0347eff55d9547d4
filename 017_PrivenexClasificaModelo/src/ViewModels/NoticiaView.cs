/*
 * Detail with Fecha, Fuente and Texto, all held as text.
 */
namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class NoticiaView
    {
        public string Fecha { get; set; }
        public string Fuente { get; set; }
        public string Texto { get; set; }
    }
}
