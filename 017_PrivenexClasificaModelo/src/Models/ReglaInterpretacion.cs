/*
 * Entity holding one interpretation rule's text under a numeric ID.
 */
namespace Privenex.Clasifica.Modelo.Models
{
    public class ReglaInterpretacion
    {
        public int ID { get; set; }        
        public string Texto { get; set; }
    }
}
