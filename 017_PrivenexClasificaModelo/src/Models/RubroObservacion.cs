/*
 * Observation category with an ID and a display name used as the form label.
 */
using System.ComponentModel.DataAnnotations;

namespace Privenex.Clasifica.Modelo.Models
{
    public class RubroObservacion
    {
        public int ID { get; set; }
        [Display(Name = "Rubro")]
        public string Nombre { get; set; }
    }
}
