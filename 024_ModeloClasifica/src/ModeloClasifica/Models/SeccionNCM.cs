/*
 * Represents a numbered section with a title and legal note, holding its chapters; the constructor
 * starts the chapter list empty.
 */
using System.Collections.Generic;

namespace ModeloClasifica.Models
{
    public class SeccionNCM
    {
        public int ID { get; set; }

        public int Numero { get; set; }

        public string Titulo { get; set; }

        public string NotaLegal { get; set; }

        public virtual ICollection<CapituloNCM> Capitulos { get; set; }

        public SeccionNCM()
        {
            Capitulos = new List<CapituloNCM>();
        }
    }
}
