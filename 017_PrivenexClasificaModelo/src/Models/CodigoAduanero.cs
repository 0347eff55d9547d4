/*
 * Plain text holder marked NotMapped, so Entity Framework creates no table for it.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Privenex.Clasifica.Modelo.Models
{
	[NotMapped]
	public class CodigoAduanero
	{
		public string Texto { get; set; }
	}
}
