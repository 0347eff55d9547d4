/*
 * Record for a stored file: its name, load timestamp, raw byte content, an optional EstadoArchivo
 * status link, and error text.
 */
using System;

namespace ModeloClasifica.Models.Datos
{
    public class ArchivoAranceles
    {
        public int ID { get; set; }
        public string Nombre { get; set; }
        public DateTime FechaCarga { get; set; }
        public int? EstadoArchivoID { get; set; }
        public virtual EstadoArchivo EstadoArchivo { get; set; }
        public byte[] Contenido {get; set;}
        public string Error { get; set; }

    }
}
