/*
 * Named branch grouping of the nomenclature, with a title and a form label for its name.
 */
using System.ComponentModel.DataAnnotations;

namespace Privenex.Clasifica.Modelo.Models
{    
    public class RamoNCM
    {
        public int ID { get; set; }
        [Display(Name = "Ramo")]
        public string Nombre { get; set; }
        public string Titulo { get; set; }
    }
}
