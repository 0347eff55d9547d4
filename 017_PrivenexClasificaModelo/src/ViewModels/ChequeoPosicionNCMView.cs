/*
 * Records which of six sections a user has marked, along with the user's ID and an optional Fecha.
 */
using System;

namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class ChequeoPosicionNCMView
    {
        public int ID { get; set; }
        public string UsuarioID { get; set; }
        public DateTime? Fecha { get; set; }
        /// <summary>
        /// Each flag defaults to false, so a section that was never set reads as unchecked.
        /// </summary>
        public bool ArancelesImportacion { get; set; }
        public bool ArancelesExportacion { get; set; }
        public bool ObservacionesImportacion { get; set; }
        public bool ObservacionesExportacion { get; set; }
        public bool ValoresCriterio { get; set; }
        public bool ValoresReferencia { get; set; }
    }
}
