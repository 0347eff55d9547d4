/*
 * Stores generated byte content with its generation timestamp under an integer key.
 */
using System;

namespace ModeloClasifica.Models.Datos
{
    public class ArchivoTransferencia
    {
        public int ID { get; set; }
        public DateTime FechaGeneracion { get; set; }
        public byte[] Contenido { get; set; }
    }
}
