/*
 * Numbered group of Pais entries. The constructor starts Paises as an empty list, so Add works
 * right away.
 */
using System.Collections.Generic;

namespace ModeloClasifica.Models
{
    public class GrupoPaises
    {
        public int ID { get; set; }
        public int Numero { get; set; }
        public virtual ICollection<Pais> Paises { get; set; }

        public GrupoPaises()
        {
            Paises = new List<Pais>();
        }
    }
}
