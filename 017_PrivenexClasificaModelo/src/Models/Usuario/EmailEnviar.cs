/*
 * Holds an outgoing email: its subject, body, recipients, attachments, an optional template and
 * the sending user, plus a flag telling whether it was sent.
 */
using Privenex.Clasifica.Modelo.ViewModels.Usuario;
using System;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;

namespace Privenex.Clasifica.Modelo.Models.Usuario
{
    public class EmailEnviar
    {
        public int ID { get; set; }
        public String Asunto { get; set; }
        public String Cuerpo { get; set; }
        public DateTime Fecha { get; set; }
        public virtual ICollection<EmailEnviarDestinatario> Destinatarios { get; set; }
        public virtual ICollection<EmailEnviarArchivoAdjunto> ArchivosAdjuntos { get; set; }
        public int? EmailEnviarPlantillaID { get; set; }
        public virtual EmailEnviarPlantilla EmailEnviarPlantilla { get; set; }
        public Boolean Enviado { get; set; }

        public int UserId { get; set; }
        public virtual UserProfile Usuario { get; set; }

        public EmailEnviar()
        {
            // Each new instance is stamped with local time, starts unsent, and gets empty
            // recipient and attachment lists, so items can be added at once without null checks.
            Fecha = DateTime.Now;
            Destinatarios = new List<EmailEnviarDestinatario>();
            ArchivosAdjuntos = new List<EmailEnviarArchivoAdjunto>();
            Enviado = false;
        }
    }
}
