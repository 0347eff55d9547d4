/*
 * Subchapter with its own number text, title and explanatory note, linked to its chapter.
 */
namespace Privenex.Clasifica.Modelo.Models
{
    public class SubcapituloNCM
    {
        public int ID { get; set; }
        public string Numero { get; set; }
        public string Titulo { get; set; }
        public string NotaExplicativa { get; set; }
        public CapituloNCM Capitulo { get; set; }
    }
}
