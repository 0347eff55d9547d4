/*
 * Entity recording that a user checked a ResolucionClasificacionNCM at a given date. The
 * resolution link is required and the user link is nullable.
 */
using System;
using Privenex.Clasifica.Modelo.Models.Usuario;

namespace Privenex.Clasifica.Modelo.Models
{
    public class ChequeoResolucionClasificacion
    {
        public int ID { get; set; }
        public int? UserId { get; set; }
        public virtual UserProfile Usuario { get; set; }
        public int ResolucionClasificacionID { get; set; }
        public virtual ResolucionClasificacionNCM ResolucionClasificacion { get; set; }
        public DateTime Fecha { get; set; }
    }
}
