/*
 * Data holder for a record with a Numero and a Tipo reached through TipoID. It also owns a
 * collection of AcuerdoPais rows, which stays null until assigned.
 */
using System.Collections.Generic;

namespace ModeloClasifica.Models
{
    public class AcuerdoComercial
    {
        public int ID { get; set; }
        public int Numero { get; set; }

        public int TipoID { get; set; }
        public virtual TipoAcuerdoComercial Tipo { get; set; }

        public virtual ICollection<AcuerdoPais> AcuerdoPais { get; set; }
    }
}
