/*
 * Message record with text, a Leido read flag and a DateTime, linking a sending and a receiving
 * UserProfile through the integer keys UserIdEmisor and UserIdReceptor.
 */
using Privenex.Clasifica.Modelo.Models.Usuario;
using System;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Privenex.Clasifica.Modelo.Models
{
    public class Mensaje
    {
        public int ID { get; set; }
        public string Texto { get; set; }
        
        public int UserIdEmisor { get; set; }
        /// <summary>
        /// ForeignKey names the integer property behind this navigation; with two UserProfile links
        /// on one type, each is bound to its own key this way.
        /// </summary>
        [ForeignKey("UserIdEmisor")]
        public virtual UserProfile UsuarioEmisor { get; set; }

        public int UserIdReceptor { get; set; }
        [ForeignKey("UserIdReceptor")]
        public virtual UserProfile UsuarioReceptor { get; set; }

        public bool Leido { get; set; }
        public DateTime Fecha { get; set; }
    }
}
