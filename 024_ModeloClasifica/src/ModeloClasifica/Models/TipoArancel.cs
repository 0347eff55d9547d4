/*
 * Describes a tariff type by name and description; AmbitoID is nullable, so a type may have no
 * Ambito.
 */
using System;

namespace ModeloClasifica.Models
{
    public class TipoArancel
    {
        public int ID { get; set; }

        public string Nombre { get; set; }

        public string Descripcion { get; set; }

        public Nullable<int> AmbitoID { get; set; }

        public virtual Ambito Ambito { get; set; }
    }
}
