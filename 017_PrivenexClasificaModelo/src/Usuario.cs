/*
 * A plain user record with name, contact, company and login-name fields, a nullable Conectado
 * timestamp and a collection of Email entries.
 */
using Privenex.Clasifica.Modelo.Models;
using Privenex.Clasifica.Modelo.Models.Usuario;
using Newtonsoft.Json;
using System;
using System.Collections.Generic;

namespace Privenex.Clasifica.Modelo
{
    public class Usuario
    {
        public string Apellido { get; set; }
        public DateTime? Conectado { get; set; }
        public string Direccion { get; set; }
        public string Empresa { get; set; }
        public string Id { get; set; }
        public string Nombre { get; set; }
        public string Ocupacion { get; set; }
        public string Telefono { get; set; }
        public string UserName { get; set; }
        /// <summary>
        /// No constructor sets Emails, so it stays null until something assigns it.
        /// </summary>
        public virtual ICollection<Email> Emails { get; set; }

    }
}
