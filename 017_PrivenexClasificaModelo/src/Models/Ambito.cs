/*
 * Record of an integer ID and a name; the Display attribute gives the name the label "Ambito" when
 * a view renders it.
 */
using System.ComponentModel.DataAnnotations;

namespace Privenex.Clasifica.Modelo.Models
{
    public class Ambito
    {
        public int ID { get; set; }

        [Display(Name = "Ambito")]
        public string Nombre { get; set; }
    }
}
