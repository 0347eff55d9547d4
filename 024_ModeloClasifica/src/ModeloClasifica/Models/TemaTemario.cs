/*
 * Top node holding a Subtemas collection, which stays null until assigned.
 */
using System.Collections.Generic;

namespace ModeloClasifica.Models
{
    public class TemaTemario
    {
        public int ID { get; set; }
        public string Nombre { get; set; }
        public virtual ICollection<SubtemaTemario> Subtemas { get; set; }
    }
}
