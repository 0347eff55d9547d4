/*
 * Entity recording a user's check of a Norma, with a date, a correctness flag and a comment.
 */
using System;
using Privenex.Clasifica.Modelo.Models.Usuario;

namespace Privenex.Clasifica.Modelo.Models
{
    public class ChequeoNorma
    {
        public int ID { get; set; }
        public int? UserId { get; set; }
        public virtual UserProfile Usuario { get; set; }
        public int NormaID { get; set; }
        public virtual Norma Norma { get; set; }
        public DateTime Fecha { get; set; }
        public bool Correcta { get; set; }
        public string Comentario { get; set; }

        public ChequeoNorma()
        {
            // Correcta defaults to true, so a new check is correct unless it is set otherwise.
            Correcta = true;
        }
    }
}
