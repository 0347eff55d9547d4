/*
 * Entity recording a user's check of one PosicionNCM, with six boolean flags and a nullable date.
 * getView copies it into a ChequeoPosicionNCMView.
 */
using System;
using Privenex.Clasifica.Modelo.Models.Usuario;
using Privenex.Clasifica.Modelo.ViewModels;

namespace Privenex.Clasifica.Modelo.Models
{
    public class ChequeoPosicionNCM
    {
        public int ID { get; set; }
        public int? UserId { get; set; }
        public virtual UserProfile Usuario { get; set; }
        /// <summary>
        /// Nullable, and the constructor does not set it, so a new instance has no date.
        /// </summary>
        public DateTime? Fecha { get; set; }
        public int PosicionID { get; set; }
        public virtual PosicionNCM Posicion { get; set; }
        public bool ArancelesImportacion { get; set; }
        public bool ArancelesExportacion { get; set; }
        public bool ObservacionesImportacion { get; set; }
        public bool ObservacionesExportacion { get; set; }
        public bool ValoresCriterio { get; set; }
        public bool ValoresReferencia { get; set; }

        public ChequeoPosicionNCM()
        {
            // All six flags start false.
            ArancelesImportacion = false;
            ArancelesExportacion = false;
            ObservacionesImportacion = false;
            ObservacionesExportacion = false;
            ValoresCriterio = false;
            ValoresReferencia = false;
        }

        /// <summary>
        /// Copies ID, Fecha and the six flags only. UserId, PosicionID and both navigation
        /// properties are left out, so building the view loads no related rows.
        /// </summary>
        public ChequeoPosicionNCMView getView()
        {
            ChequeoPosicionNCMView cpv = new ChequeoPosicionNCMView();
            cpv.ID = ID;
            cpv.Fecha = Fecha;
            cpv.ArancelesExportacion = ArancelesExportacion;
            cpv.ArancelesImportacion = ArancelesImportacion;
            cpv.ObservacionesExportacion = ObservacionesExportacion;
            cpv.ObservacionesImportacion = ObservacionesImportacion;
            cpv.ValoresCriterio = ValoresCriterio;
            cpv.ValoresReferencia = ValoresReferencia;
            return cpv;
        }
    }
}
