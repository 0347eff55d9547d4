/*
 * Describes a subchapter by a string number, title and explanatory note, linked back to its parent
 * chapter.
 */
namespace ModeloClasifica.Models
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
