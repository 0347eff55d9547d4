/*
 * Entity placing one Norma in a user's folder, with the date it was added. The user, Norma and
 * folder keys are all nullable ints, so each link is optional.
 */
using Privenex.Clasifica.Modelo.Models.Intelligence;
using Privenex.Clasifica.Modelo.Models.Intelligence.Modificaciones;
using Privenex.Clasifica.Modelo.Models.Usuario;
using Privenex.Clasifica.Modelo.ViewModels;
using System;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using System.Data.Entity;

namespace Privenex.Clasifica.Modelo.Models
{
    public class MaletinNorma
    {
        public int ID { get; set; }
        public int? UserId { get; set; }
        public virtual UserProfile Usuario { get; set; }
        public int? NormaID { get; set; }
        public virtual Norma Norma { get; set; }
        public int? CarpetaID { get; set; }
        public virtual Carpeta Carpeta { get; set; }
        /// <summary>
        /// FechaAgregado is non-nullable and is not set here, so it must be assigned before saving.
        /// </summary>
        public DateTime FechaAgregado { get; set; }
    }
}
