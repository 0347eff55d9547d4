/*
 * Numbered group of Pais records held in a virtual collection; the constructor starts Paises as an
 * empty list, so a new group can be added to without a null check.
 */
using System.Collections.Generic;

namespace Privenex.Clasifica.Modelo.Models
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
