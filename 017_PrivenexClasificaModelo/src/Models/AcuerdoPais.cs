/*
 * Links a granting country to a beneficiary country, optionally under a Norma; both countries use
 * the Pais table through separate keys.
 */
namespace Privenex.Clasifica.Modelo.Models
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
