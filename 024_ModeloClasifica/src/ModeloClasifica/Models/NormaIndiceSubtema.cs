/*
 * Links a Norma to a Tipo string; NormaID is nullable, so the Norma is optional.
 */
namespace ModeloClasifica.Models
{
    public class NormaIndiceSubtema
    {
        public int ID { get; set; }

        public int? NormaID { get; set; }
        public virtual Norma Norma { get; set; }

        public string Tipo { get; set; }        
    }
}
