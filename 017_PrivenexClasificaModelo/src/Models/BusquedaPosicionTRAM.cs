/*
 * Entity recording one search a user ran: when it ran, how many results it returned, the
 * parameters entered, and an optional Carpeta it was filed under.
 */
using System;
using System.ComponentModel.DataAnnotations;
using Privenex.Clasifica.Modelo.Models.Usuario;

namespace Privenex.Clasifica.Modelo.Models
{
    public class BusquedaPosicionTRAM
    {
        public int ID { get; set; }
        public string UsuarioID { get; set; }
        public int? UserId { get; set; }
        public virtual UserProfile Usuario { get; set; }
        public DateTime FechaBusqueda { get; set; }
        public int CantidadResultados { get; set; }

        // PARAMETROS
        public string CampoPosicion { get; set; }
        public string CampoTexto { get; set; }
        /// <summary>
        /// Nullable, so a stored search may have no date parameter.
        /// </summary>
        public DateTime? Fecha { get; set; }

        public int? CarpetaID { get; set; }
        public virtual Carpeta Carpeta { get; set; }
    }
}
