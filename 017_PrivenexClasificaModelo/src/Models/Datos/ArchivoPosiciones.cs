/*
 * Stores one loaded positions file as raw bytes, with its load time, optional state and error
 * text. It also holds the position rows that point back to it through
 * PosicionArchivoPosiciones.ArchivoPosicionesID.
 */
namespace Privenex.Clasifica.Modelo.Models.Datos
{
    using System;
    using System.Collections.Generic;

    public class ArchivoPosiciones
    {
        public int ID { get; set; }
        public string Nombre { get; set; }
        public DateTime FechaCarga { get; set; }
        public int? EstadoArchivoID { get; set; }
        public virtual EstadoArchivo EstadoArchivo { get; set; }
        public byte[] Contenido { get; set; }
        public string Error { get; set; }
        public virtual ICollection<PosicionArchivoPosiciones> Posiciones { get; set; }
    }
}
