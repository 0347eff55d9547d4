/*
 * Top-level index topic holding its Norma links and its subtopics.
 */
using System.Collections.Generic;

namespace Privenex.Clasifica.Modelo.Models
{
	public class TemaIndiceGeneral
	{
		/// <summary>
		/// Both collections start empty, so callers can add to a new topic right away.
		/// </summary>
		public TemaIndiceGeneral()
		{
			this.Normas = new List<NormaIndiceTema>();
			this.Subtemas = new List<SubtemaIndiceGeneral>();
		}
		public int ID { get; set; }
		public string Nombre { get; set; }
		public virtual ICollection<NormaIndiceTema> Normas { get; set; }
		public virtual ICollection<SubtemaIndiceGeneral> Subtemas { get; set; }
	}
}
