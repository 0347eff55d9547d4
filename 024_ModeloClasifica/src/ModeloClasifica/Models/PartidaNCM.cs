/*
 * A heading of the nomenclature with a number, title and explanatory note, belonging to one
 * required chapter through CapituloID.
 */
using ModeloClasifica.Models;


namespace ModeloClasifica.Models
{
    public class PartidaNCM
    {
        public int ID { get; set; }
        public string Numero { get; set; }
        public string Titulo { get; set; }
        public string NotaExplicativa { get; set; }

        public int CapituloID { get; set; }
        public virtual CapituloNCM Capitulo { get; set; }
    }
}
