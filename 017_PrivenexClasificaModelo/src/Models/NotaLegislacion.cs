/*
 * Entity holding a text note by an optional user, attached to a required Norma through the
 * non-nullable NormaID.
 */
using Privenex.Clasifica.Modelo.Models.Intelligence;
using Privenex.Clasifica.Modelo.Models.Usuario;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using System.Data.Entity;

namespace Privenex.Clasifica.Modelo.Models
{
    public class NotaLegislacion
    {
        public int ID { get; set; }
        public int? UserId { get; set; }
        public virtual UserProfile Usuario { get; set; }
        public string Texto { get; set; }

        public int NormaID { get; set; }
        public virtual Norma Norma { get; set; }
    }
}
