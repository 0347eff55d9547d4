/*
 * Trade agreement type with a code and a name, used by AcuerdoComercial.
 */
namespace Privenex.Clasifica.Modelo.Models
{
	public class TipoAcuerdoComercial
	{
		public int ID { get; set; }
		public string Codigo { get; set; }
		public string Nombre { get; set; }
	}
}
