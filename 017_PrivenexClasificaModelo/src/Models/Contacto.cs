/*
 * Entity linking a user, held both as a string UsuarioID and as a nullable UserId with a
 * UserProfile navigation, to another party identified only by the string UsuarioContacto.
 */
using Privenex.Clasifica.Modelo.Models.Intelligence;
using Privenex.Clasifica.Modelo.Models.Intelligence.Modificaciones;
using Privenex.Clasifica.Modelo.Models.Usuario;
using Privenex.Clasifica.Modelo.ViewModels;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using System.Data.Entity;

namespace Privenex.Clasifica.Modelo.Models
{
    public class Contacto
    {
        public int ID { get; set; }
        public string UsuarioID { get; set; }
        public int? UserId { get; set; }
        public virtual UserProfile Usuario { get; set; }

        public string UsuarioContacto { get; set; }
    }
}
