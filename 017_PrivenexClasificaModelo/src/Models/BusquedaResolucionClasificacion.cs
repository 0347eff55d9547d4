/*
 * Entity recording one search by a user, with its run date, result count, position and text
 * parameters, an optional date range and an optional Carpeta.
 */
using System;
using Privenex.Clasifica.Modelo.Models.Usuario;

namespace Privenex.Clasifica.Modelo.Models
{
    public class BusquedaResolucionClasificacion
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
        /// Either bound of the range may be null, independently of the other.
        /// </summary>
        public DateTime? CampoFechaDesde { get; set; }
        public DateTime? CampoFechaHasta { get; set; }
        public int? CarpetaID { get; set; }
        public virtual Carpeta Carpeta { get; set; }
    }
}
