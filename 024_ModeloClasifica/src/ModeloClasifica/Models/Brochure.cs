/*
 * Data holder with an ID and a Nombre that owns a collection of TituloBrochure entries, left null
 * until assigned.
 */
using System.Collections.Generic;

namespace ModeloClasifica.Models
{
    public class Brochure
    {
        public int ID { get; set; }
        public string Nombre { get; set; }
        public virtual ICollection<TituloBrochure> Titulos { get; set; }
    }
}
