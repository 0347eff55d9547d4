/*
 * Name holder marked NotMapped, so it has no database table.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Privenex.Clasifica.Modelo.Models
{
	[NotMapped]
	public class SistemaMALVINA
	{
		public string Nombre { get; set; }
	}
}
