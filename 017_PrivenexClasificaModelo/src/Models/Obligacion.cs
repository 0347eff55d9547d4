/*
 * Plain record holding only an integer ID and a name string.
 */
using System.ComponentModel.DataAnnotations;

namespace Privenex.Clasifica.Modelo.Models
{
    public class Obligacion
    {
        public int ID { get; set; }
        
        public string Nombre { get; set; }
    }
}
