/*
 * Tracks one recipient address of an EmailEnviar with its own sent flag and error text, so
 * delivery state is kept per recipient rather than per message.
 */
using Privenex.Clasifica.Modelo.ViewModels;
using System;
using System.ComponentModel.DataAnnotations;

namespace Privenex.Clasifica.Modelo.Models.Usuario
{
    public class EmailEnviarDestinatario
    {
        public int ID { get; set; }
        public string Direccion { get; set; }
        public Boolean Enviado { get; set; }
        public string Error { get; set; }
        public int EmailEnviarID { get; set; }
        public virtual EmailEnviar EmailEnviar { get; set; }

        public EmailEnviarDestinatario()
        {
            // Every recipient starts out as not sent.
            Enviado = false;
        }
    }
}
