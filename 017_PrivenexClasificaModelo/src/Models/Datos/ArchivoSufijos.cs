/*
 * Holds one loaded suffix file: its raw content bytes, load time, an optional state link and an
 * error text.
 */
namespace Privenex.Clasifica.Modelo.Models.Datos
{
    using System;

    public class ArchivoSufijos
    {
        public int ID { get; set; }
        public string Nombre { get; set; }
        public DateTime FechaCarga { get; set; }
        public int? EstadoArchivoID { get; set; }
        public virtual EstadoArchivo EstadoArchivo { get; set; }
        public byte[] Contenido { get; set; }
        public string Error { get; set; }
    }
}
