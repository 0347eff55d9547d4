/*
 * Profile data with a string Id, unlike the int ID of the other models here. Conectado is a
 * nullable DateTime, so it may be null, and the other fields are plain strings.
 */
using System;

namespace ModeloClasifica.Models
{
    public class Usuario
    {
        public string Apellido { get; set; }
        public DateTime? Conectado { get; set; }
        public string Direccion { get; set; }
        public string Email { get; set; }
        public string Empresa { get; set; }
        public string Id { get; set; }
        public string Nombre { get; set; }
        public string Ocupacion { get; set; }
        public string Telefono { get; set; }
        public string UserName { get; set; }
    }
}
