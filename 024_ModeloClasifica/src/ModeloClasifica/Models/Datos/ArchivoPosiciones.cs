/*
 * Record for a stored file: its name, load timestamp, raw bytes, an optional EstadoArchivo status
 * link and error text, plus the PosicionArchivoPosiciones rows that belong to it.
 */
using System;
using System.Collections.Generic;

namespace ModeloClasifica.Models.Datos
{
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
