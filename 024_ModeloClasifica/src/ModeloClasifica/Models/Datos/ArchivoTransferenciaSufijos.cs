/*
 * Same shape as ArchivoTransferencia: integer key, generation timestamp and byte content.
 */
using System;

namespace ModeloClasifica.Models.Datos
{
    public class ArchivoTransferenciaSufijos
    {
        public int ID { get; set; }
        public DateTime FechaGeneracion { get; set; }
        public byte[] Contenido { get; set; }
    }
}
