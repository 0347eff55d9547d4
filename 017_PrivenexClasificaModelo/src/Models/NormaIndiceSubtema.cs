/*
 * Join row linking a Norma to an index subtopic, with a Tipo label; both keys are nullable.
 */
namespace Privenex.Clasifica.Modelo.Models
{
	public class NormaIndiceSubtema
	{
		public int ID { get; set; }
		public int? NormaID { get; set; }
		public virtual Norma Norma { get; set; }
		public int? SubtemaIndiceGeneralID { get; set; }
		/// <summary>
		/// Not virtual, so unlike Norma it is not lazy-loaded.
		/// </summary>
		public SubtemaIndiceGeneral SubtemaIndiceGeneral { get; set; }
		public string Tipo { get; set; }
	}
}
