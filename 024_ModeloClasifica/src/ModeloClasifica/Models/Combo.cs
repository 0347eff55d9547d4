/*
 * Holds a string id and a display text, both named in lowercase.
 */
namespace ModeloClasifica.Models
{
    public class Combo
    {
        public string id { get; set; }
        public string text { get; set; }
    }
}
