/*
 * Entity recording that a user checked a Fallo at a given date. FalloID is required, while the
 * user link is nullable.
 */
using System;
using Privenex.Clasifica.Modelo.Models.Usuario;

namespace Privenex.Clasifica.Modelo.Models
{
    public class ChequeoFallo
    {
        public int ID { get; set; }
        public int? UserId { get; set; }
        public virtual UserProfile Usuario { get; set; }
        public int FalloID { get; set; }
        public virtual Fallo Fallo { get; set; }
        public DateTime Fecha { get; set; }
    }
}
