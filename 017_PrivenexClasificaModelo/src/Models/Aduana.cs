/*
 * Plain record with an integer ID, a code string and a name string, and no behaviour of its own.
 */
using System.ComponentModel.DataAnnotations;

namespace Privenex.Clasifica.Modelo.Models
{
    public class Aduana
    {
        public int ID { get; set; }
        
        public string Codigo { get; set; }

        public string Nombre { get; set; }
    }
}
