/*
 * Log entry for one Norma search, storing the user, the search time, the result count and the
 * values typed into each search field.
 */
using System;
using System.Data.Entity;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using Privenex.Clasifica.Modelo.Models.Usuario;

namespace Privenex.Clasifica.Modelo.Models
{
	public class BusquedaNorma
	{
		public int ID { get; set; }
		public string UsuarioID { get; set; }
		public int? UserId { get; set; }
		public virtual UserProfile Usuario { get; set; }
		public DateTime FechaBusqueda { get; set; }
		public int CantidadResultados { get; set; }
		public string CampoTipo { get; set; }
		public string CampoNumero { get; set; }
		/// <summary>
		/// Year, number and the other criteria stay as the raw strings entered, so a blank or
		/// non-numeric entry is stored unchanged.
		/// </summary>
		public string CampoAño { get; set; }
		public string CampoOrganismo { get; set; }
		public string CampoEstado { get; set; }
		public string CampoTexto { get; set; }
		public DateTime? CampoFechaDesde { get; set; }
		public DateTime? CampoFechaHasta { get; set; }
		public int? CarpetaID { get; set; }
		public virtual Carpeta Carpeta { get; set; }
	}
}
