using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Privenex.Clasifica.Modelo.Models.Usuario
{
    /// <summary>
    /// Composite key allows each user–client pair once.
    /// </summary>
    public class UserProfileCliente
    {
        [Key]
        [Column(Order = 0)]
        public int UserId { get; set; }

        [Key]
        [Column(Order = 1)]
        public int ClienteID { get; set; }

        public virtual UserProfile Usuario { get; set; }
        public virtual Cliente Cliente { get; set; }
    }
}
