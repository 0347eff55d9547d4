/*
 * Stores a user's account name, personal and contact data, profile and logo images, and enabled
 * and demo flags, mapped to the UserProfile table. It links to companies and clients through join
 * records and owns its emails and logos. ToView flattens the profile into a UsuarioView,
 * collapsing emails into plain address strings and logos into their own views; ToString gives the
 * display name.
 */
using Privenex.Clasifica.Modelo.ViewModels.Usuario;
using System;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using System.Linq;

namespace Privenex.Clasifica.Modelo.Models.Usuario
{
    [Table("UserProfile")]
    public class UserProfile
    {
        /// <summary>
        /// The key is generated by the database as an identity value.
        /// </summary>
        [Key]
        [DatabaseGenerated(DatabaseGeneratedOption.Identity)]
        public int UserId { get; set; }
        public string UserName { get; set; }
        public string Nombre { get; set; }
        public string Apellido { get; set; }
        public DateTime? Conectado { get; set; }
        public string Direccion { get; set; }
        public string Empresa { get; set; }
        public string Ocupacion { get; set; }
        public string Telefono { get; set; }
        public byte[] ImagenPerfil { get; set; }
        public byte[] ImagenLogo { get; set; }
        public DateTime? FechaAlta { get; set; }

        public Boolean Habilitado { get; set; }
        public Boolean Demo { get; set; }

        public virtual ICollection<UserProfileEmpresa> UsuarioEmpresa { get; set; }
        public virtual ICollection<UserProfileCliente> UsuarioCliente { get; set; }
        public virtual ICollection<Email> Emails { get; set; }
        public virtual ICollection<Logo> Logos { get; set; }
        public UserProfile()
        {
            // New profiles start disabled and in demo mode with a local-time FechaAlta; only
            // Emails and Logos get lists, so UsuarioEmpresa and UsuarioCliente stay null until
            // set.
            Habilitado = false;
            Demo = true;
            FechaAlta = DateTime.Now;
            Logos = new List<Logo>();
            Emails = new List<Email>();
        }

        public UsuarioView ToView()
        {
            UsuarioView Result = new UsuarioView();
            Result.Apellido = Apellido;
            Result.Direccion = Direccion;
            Result.Empresa = Empresa;
            // ImagenLogo, Conectado, FechaAlta, Habilitado and Demo are not carried into the view.
            Result.ImagenPerfil = ImagenPerfil;
            Result.Nombre = Nombre;
            Result.NombreUsuario = UserName;
            Result.Ocupacion = Ocupacion;
            Result.Telefono = Telefono;
            Result.UserId = UserId;
            if (Emails != null)
            {
                foreach (var e in Emails)
                {
                    // Each address is appended in collection order, so a repeated address appears
                    // twice; this relies on the view's Emails list already existing.
                    Result.Emails.Add(e.Direccion);
                }
            }
            if (Logos != null)
            {
                Result.Logos = Logos.Select(L => L.ToView()).ToList();
            }
            return Result;
        }

        public override string ToString()
        {
            // Concatenation turns a null name part into nothing, so a profile with neither name
            // nor surname yields a single space.
            return this.Nombre + " " + this.Apellido;
        }
    }
}
