/*
 * Stores one template image as bytes together with a ContentID string, belonging to one
 * EmailEnviarPlantilla through its id.
 */
using Privenex.Clasifica.Modelo.ViewModels;
using System.ComponentModel.DataAnnotations;

namespace Privenex.Clasifica.Modelo.Models.Usuario
{
    public class EmailEnviarPlantillaImagen
    {
        public int ID { get; set; }
        public string ContentID { get; set; }
        public byte[] Imagen { get; set; }
        public int EmailEnviarPlantillaID { get; set; }
        public virtual EmailEnviarPlantilla EmailEnviarPlantilla { get; set; }
    }
}
