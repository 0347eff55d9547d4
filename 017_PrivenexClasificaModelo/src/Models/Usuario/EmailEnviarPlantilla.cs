/*
 * Names an HTML template that outgoing emails can reference, and owns the images it uses; the
 * constructor starts both collections empty.
 */
using Privenex.Clasifica.Modelo.ViewModels;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;

namespace Privenex.Clasifica.Modelo.Models.Usuario
{
    public class EmailEnviarPlantilla
    {
        public int ID { get; set; }
        public string Nombre { get; set; }
        [DataType(DataType.Html)]
        public string Plantilla { get; set; }
        public virtual ICollection<EmailEnviar> EmailsEnviar { get; set; }
        public virtual ICollection<EmailEnviarPlantillaImagen> EmailsEnviarPlantillaImagen { get; set; }

        public EmailEnviarPlantilla()
        {
            // Empty lists let callers add emails and images to a new template without null checks.
            EmailsEnviar = new List<EmailEnviar>();
            EmailsEnviarPlantillaImagen = new List<EmailEnviarPlantillaImagen>();
        }
    }
}
