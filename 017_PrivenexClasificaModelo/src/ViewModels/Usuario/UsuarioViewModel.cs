/*
 * User profile view with identity and contact strings, a profile image as bytes, a list of email
 * strings and a list of LogoView entries, each an ID plus image bytes. The constructor starts both
 * lists empty so callers can add to them without a null check, while ImagenPerfil stays null until
 * it is set.
 */
using Privenex.Clasifica.Modelo.Models;
using System.Collections.Generic;

namespace Privenex.Clasifica.Modelo.ViewModels.Usuario
{
    public class LogoView
    {
        public int ID { get; set; }
        public byte[] Imagen { get; set; }
    }

    public class UsuarioView
    {
        public int UserId { get; set; }
        public string NombreUsuario { get; set; }
        public string Nombre { get; set; }
        public string Apellido { get; set; }
        public string Direccion { get; set; }
        public string Empresa { get; set; }
        public string Ocupacion { get; set; }
        public string Telefono { get; set; }
        public byte[] ImagenPerfil { get; set; }
        public List<string> Emails { get; set; }
        public List<LogoView> Logos { get; set; }

        public UsuarioView()
        {
            this.Emails = new List<string>();
            this.Logos = new List<LogoView>();
        }
    }
}
