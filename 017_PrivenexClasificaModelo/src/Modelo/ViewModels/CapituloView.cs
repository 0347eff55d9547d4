/*
 * Holds one chapter's Numero, Titulo, NotaLegal and NotaExplicativa text, and a reference to its
 * SeccionView.
 */
using Privenex.Clasifica.Modelo.ViewModels;

namespace Modelo.ViewModels
{
    public class CapituloView
    {
        public string Numero { get; set; }
        public string Titulo { get; set; }
        public string NotaLegal { get; set; }
        public string NotaExplicativa { get; set; }
        public SeccionView Seccion { get; set; }

    }
}
