/*
 * Joins one Cliente to one RolCliente; the two Key columns, ordered ClienteID then RolClienteID,
 * form a compound key, so each client and role pair occurs once.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Privenex.Clasifica.Modelo.Models.Usuario
{
    public class ClienteRolCliente
    {
        [Key]
        [Column(Order = 0)]
        public int ClienteID { get; set; }

        [Key]
        [Column(Order = 1)]
        public int RolClienteID { get; set; }

        public virtual Cliente Cliente { get; set; }
        public virtual RolCliente RolCliente { get; set; }
    }
}
