/*
 * Pair of lower-case id and text strings, with no other members or logic.
 */
namespace Privenex.Clasifica.Modelo.Models
{
    public class Combo
    {
        public string id { get; set; }
        public string text { get; set; }
    }
}
