/*
 * Index subtopic, optionally placed under a TemaIndiceGeneral, with its linked NormaIndiceSubtema
 * rows.
 */
using System.Collections.Generic;

namespace Privenex.Clasifica.Modelo.Models
{
	public class SubtemaIndiceGeneral
	{
		/// <summary>
		/// Starts Normas as an empty list, so a new subtopic can take rows without a null check.
		/// </summary>
		public SubtemaIndiceGeneral()
		{
			this.Normas = new List<NormaIndiceSubtema>();
		}
		public int ID { get; set; }
		public string Nombre { get; set; }
		public virtual ICollection<NormaIndiceSubtema> Normas { get; set; }
		public int? TemaIndiceGeneralID { get; set; }
		public virtual TemaIndiceGeneral TemaIndiceGeneral { get; set; }
	}
}
