/*
 * Entity placing one Despacho in a user's folder. It has an optional user and folder, the Despacho
 * reference, and the date it was added.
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
    public class MaletinDespacho
    {
        public int ID { get; set; }
        public int? UserId { get; set; }
        public virtual UserProfile Usuario { get; set; }
        /// <summary>
        /// The key is a string, unlike the int keys of the other Maletin entities in these files.
        /// </summary>
        public string DespachoID { get; set; }
        public virtual Despachos Despacho { get; set; }
        public int? CarpetaID { get; set; }
        public virtual Carpeta Carpeta { get; set; }
        /// <summary>
        /// FechaAgregado is not nullable, and nothing here sets it, so callers supply it.
        /// </summary>
        public DateTime FechaAgregado { get; set; }
    }
}
