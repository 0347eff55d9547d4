/*
 * Defines Fallo, its summaries, and the Sala and Tribunal it sits under. A Fallo optionally
 * belongs to a Sala, each Sala requires a Tribunal through a non-nullable key, and a Tribunal
 * lists its Salas.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using System.Data.Entity;
using Privenex.Clasifica.Modelo.Models.Intelligence;
using Privenex.Clasifica.Modelo.Models.Usuario;

namespace Privenex.Clasifica.Modelo.Models
{
    public class Fallo
    {
        public int ID { get; set; }
        public string NroExpediente { get; set; }
        public string Texto { get; set; }
        public string Autos { get; set; }
        public DateTime Fecha { get; set; }
        public int? SalaID { get; set; }
        public virtual Sala Sala { get; set; }
        public virtual ICollection<ResumenFallo> Resumenes { get; set; }

        /// <summary>
        /// Resumenes starts as an empty list, so a new Fallo can take summaries at once.
        /// Tribunal.Salas gets no such default and stays null until it is set or loaded.
        /// </summary>
        public Fallo()
        {
            this.Resumenes = new List<ResumenFallo>();
        }
    }

    /// <summary>
    /// ResumenFallo has no property pointing back to Fallo, so the link is reachable only from
    /// Fallo.Resumenes.
    /// </summary>
    public class ResumenFallo
    {
        public int ID { get; set; }
        public string Resumen { get; set; }
    }

    public class Sala
    {
        public int ID { get; set; }
        public string Nombre { get; set; }
        public int TribunalID { get; set; }
        public virtual Tribunal Tribunal { get; set; }
    }

    public class Tribunal
    {
        public int ID { get; set; }
        public string Nombre { get; set; }
        public virtual ICollection<Sala> Salas { get; set; }
    }
}
