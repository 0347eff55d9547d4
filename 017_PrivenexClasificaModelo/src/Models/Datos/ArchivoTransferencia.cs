/*
 * Keeps one generated transfer file as raw bytes, together with the time it was generated.
 */
namespace Privenex.Clasifica.Modelo.Models.Datos
{
    using System;

    public class ArchivoTransferencia
    {
        public int ID { get; set; }
        public DateTime FechaGeneracion { get; set; }
        public byte[] Contenido { get; set; }
    }
}
