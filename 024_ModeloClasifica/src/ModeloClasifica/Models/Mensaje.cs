/*
 * Record of a Texto exchanged between users named as strings. The Leido flag defaults to false,
 * and Fecha is a non-nullable DateTime.
 */
using System;

namespace ModeloClasifica.Models
{
    public class Mensaje
    {
        public int ID { get; set; }
        public string Texto { get; set; }
        public string UsuarioEmisor { get; set; }
        public string UsuarioReceptor { get; set; }
        public string UsuarioAyuda { get; set; }
        public bool Leido { get; set; }
        public DateTime Fecha { get; set; }
    }
}
