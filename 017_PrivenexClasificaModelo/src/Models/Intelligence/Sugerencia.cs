/*
 * Stores a user's suggestion text, the time it was made, and a flag for whether it has been
 * resolved.
 */
namespace Privenex.Clasifica.Modelo.Models.Intelligence
{
    using System;
    using Privenex.Clasifica.Modelo.Models.Usuario;

    public class Sugerencia
    {
        /// <summary>
        /// New suggestions are dated at construction and start unresolved.
        /// </summary>
        public Sugerencia()
        {
            Fecha = DateTime.Now;
            Solucionada = false;
        }
        public int ID { get; set; }
        public string Texto { get; set; }
        public int UserId { get; set; }
        public virtual UserProfile Usuario { get; set; }
        public DateTime Fecha { get; set; }
        public bool Solucionada { get; set; }
    }
}
