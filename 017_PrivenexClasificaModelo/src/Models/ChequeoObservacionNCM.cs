/*
 * Entity recording a user's check of an observation, with one boolean flag per part checked.
 * ObservacionID is a plain int with no navigation property.
 */
using System;
using Privenex.Clasifica.Modelo.Models.Usuario;

namespace Privenex.Clasifica.Modelo.Models
{
    public class ChequeoObservacionNCM
    {
        public int ID { get; set; }
        public int? UserId { get; set; }
        public virtual UserProfile Usuario { get; set; }
        public DateTime Fecha { get; set; }
        public int ObservacionID { get; set; }
        public bool Nombre { get; set; }
        public bool Ambito { get; set; }
        public bool Rubro { get; set; }
        public bool Resumen { get; set; }
        public bool Texto { get; set; }
        public bool Normas { get; set; }
        public bool Posiciones { get; set; }

        public ChequeoObservacionNCM()
        {
            // Fecha takes the local clock at construction. Entity Framework sets properties after
            // the constructor, so loaded rows keep their stored date.
            this.Fecha = DateTime.Now;
            // All seven flags start false.
            this.Nombre = false;
            this.Ambito = false;
            this.Rubro = false;
            this.Resumen = false;
            this.Texto = false;
            this.Normas = false;
            this.Posiciones = false;
        }
    }
}
