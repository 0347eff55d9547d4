/*
 * Holds one named attachment as raw bytes, belonging to exactly one EmailEnviar through
 * EmailEnviarID.
 */
using Privenex.Clasifica.Modelo.ViewModels;
using System.ComponentModel.DataAnnotations;

namespace Privenex.Clasifica.Modelo.Models.Usuario
{
    public class EmailEnviarArchivoAdjunto
    {
        public int ID { get; set; }
        public string Nombre { get; set; }
        public byte[] Archivo { get; set; }
        public int EmailEnviarID { get; set; }
        public virtual EmailEnviar EmailEnviar { get; set; }
    }
}
