/*
 * Join row linking a Norma to an index topic, tagged with Tipo; either key may be null.
 */
namespace Privenex.Clasifica.Modelo.Models
{
	public class NormaIndiceTema
	{
		public int ID { get; set; }
		public int? NormaID { get; set; }
		public virtual Norma Norma { get; set; }
		public int? TemaIndiceGeneralID { get; set; }
		public virtual TemaIndiceGeneral TemaIndiceGeneral { get; set; }
		public string Tipo { get; set; }
	}
}
