/*
 * Entity for a user's folder that can sit inside another folder through CarpetaPadreID. GetView
 * reduces it to a CarpetaView holding only ID and Nombre.
 */
using Privenex.Clasifica.Modelo.Models.Usuario;
using Privenex.Clasifica.Modelo.ViewModels;
using System;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using System.Data.Entity;

namespace Privenex.Clasifica.Modelo.Models
{
    public class Carpeta
    {
        public int ID { get; set; }

        public int? UserId { get; set; }
        public virtual UserProfile Usuario { get; set; }

        public string Nombre { get; set; }

        /// <summary>
        /// A null CarpetaPadreID means the folder has no parent.
        /// </summary>
        public int? CarpetaPadreID { get; set; }
        public virtual Carpeta CarpetaPadre { get; set; }

        public DateTime FechaCreacion { get; set; }

        public CarpetaView GetView()
        {
            // GetView never touches Usuario or CarpetaPadre, so it does not trigger lazy loading.
            return new CarpetaView { ID = ID, Nombre = Nombre };
        }
    }
}
