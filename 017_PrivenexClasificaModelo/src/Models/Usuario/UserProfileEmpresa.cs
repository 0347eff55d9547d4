using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Privenex.Clasifica.Modelo.Models.Usuario
{
    /// <summary>
    /// Composite key allows each user–company pair once.
    /// </summary>
    public class UserProfileEmpresa
    {
        [Key]
        [Column(Order = 0)]
        public int UserId { get; set; }

        [Key]
        [Column(Order = 1)]
        public int EmpresaID { get; set; }

        public virtual UserProfile Usuario { get; set; }
        public virtual Empresa Empresa { get; set; }
    }
}
