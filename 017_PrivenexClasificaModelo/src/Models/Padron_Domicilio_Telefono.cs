/*
 * Address and phone row for a registry entry, with the street parts, locality, postal code and
 * domicile type.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using Privenex.Clasifica.Modelo.ViewModels;

namespace Privenex.Clasifica.Modelo.Models
{
	public class Padron_Domicilio_Telefono
	{
		public int ID { get; set; }
		/// <summary>
		/// Matches a Padron only by CUIT text; there is no navigation property, so queries must
		/// join on this column.
		/// </summary>
		public string CUIT { get; set; }
		public string TipoDomicilio { get; set; }
		public string Calle { get; set; }
		public string Numero { get; set; }
		public string Piso { get; set; }
		public string Departamento { get; set; }
		public string Localidad { get; set; }
		public string CodigoPostal { get; set; }
		public string Telefono { get; set; }
	}
}
