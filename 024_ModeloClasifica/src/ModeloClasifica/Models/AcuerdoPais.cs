/*
 * Links a Norma to two Pais references, an otorgante and a beneficiario, each held as an id plus a
 * navigation property. NormaID is nullable, so a row may have no Norma.
 */
namespace ModeloClasifica.Models
{
    public class AcuerdoPais
    {
        public int ID { get; set; }

        public int? NormaID { get; set; }
        public virtual Norma Norma { get; set; }

        public int PaisOtorganteID { get; set; }
        public virtual Pais PaisOtorgante { get; set; }

        public int PaisBeneficiarioID { get; set; }
        public virtual Pais PaisBeneficiario { get; set; }
    }
}
