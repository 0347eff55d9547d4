/*
 * One log record: a message, the method it came from, a timestamp, the required application it
 * belongs to and a nullable user key, so an entry can have no user.
 */
namespace Privenex.Clasifica.Modelo.Models.Intelligence
{
    using System;
    using Privenex.Clasifica.Modelo.Models.Usuario;

    public class Log
    {
        public int ID { get; set; }
        public string Mensaje { get; set; }
        public string Metodo { get; set; }
        public int? UserId { get; set; }
        public virtual UserProfile Usuario { get; set; }
        public DateTime Fecha { get; set; }
        public int AplicacionID { get; set; }
        public virtual Aplicacion Aplicacion { get; set; }
    }
}
