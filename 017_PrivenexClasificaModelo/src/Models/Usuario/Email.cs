/*
 * Stores one email address that belongs to one user through the required UserId.
 */
using System;

namespace Privenex.Clasifica.Modelo.Models.Usuario
{
    public class Email
    {
        public int ID { get; set; }
        public String Direccion { get; set; }
        public int UserId { get; set; }
        public virtual UserProfile Usuario { get; set; }
    }

}
