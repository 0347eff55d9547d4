/*
 * Entity for one logged error: method, date, platform, description and inner-exception text. It
 * has an optional user link and a required Aplicacion, since AplicacionID is a non-nullable int.
 */
using System;
using Privenex.Clasifica.Modelo.Models.Intelligence;
using System.Data.Entity;
using Privenex.Clasifica.Modelo.Models.Usuario;

namespace Privenex.Clasifica.Modelo.Models
{
    public class Error
    {
        public int ID { get; set; }
        public int? UserId { get; set; }
        public virtual UserProfile Usuario { get; set; }
        public string Metodo { get; set; }
        public DateTime Fecha { get; set; }
        public string Plataforma { get; set; }
        public string Descripcion { get; set; }
        public string InnerException { get; set; }
        public int AplicacionID { get; set; }
        public virtual Aplicacion Aplicacion { get; set; }
    }
}
