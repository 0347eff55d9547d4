/*
 * Same shape as ArchivoTransferencia, generated bytes plus generation time, but kept as a separate
 * type.
 */
namespace Privenex.Clasifica.Modelo.Models.Datos
{
    using System;

    public class ArchivoTransferenciaSufijos
    {
        public int ID { get; set; }
        public DateTime FechaGeneracion { get; set; }
        public byte[] Contenido { get; set; }
    }
}
