/*
 * Registry entity holding a registration number, the CUIT, the business name and the activity
 * dates.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using Privenex.Clasifica.Modelo.ViewModels;

namespace Privenex.Clasifica.Modelo.Models
{
	public class Padron
	{
		public int ID { get; set; }
		public int NroRegistro { get; set; }
		public string CUIT { get; set; }
		public string RazonSocial { get; set; }
		/// <summary>
		/// These dates are kept as text, so they compare and sort as strings, not as dates.
		/// </summary>
		public string FechaInicioActividades { get; set; }
		public string FechaCeseActividades { get; set; }
		public string FechaReempadronamiento { get; set; }
	}
}
