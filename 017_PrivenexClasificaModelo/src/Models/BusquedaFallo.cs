/*
 * Log entry for one Fallo search: who searched, when, how many results came back, and each field
 * the user filled in.
 */
using System;
using System.Data.Entity;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using Privenex.Clasifica.Modelo.Models.Usuario;

namespace Privenex.Clasifica.Modelo.Models
{
	public class BusquedaFallo
	{
		public int ID { get; set; }
		public string UsuarioID { get; set; }
		public int? UserId { get; set; }
		public virtual UserProfile Usuario { get; set; }
		public DateTime FechaBusqueda { get; set; }
		public int CantidadResultados { get; set; }
		public string CampoNumeroExpediente { get; set; }
		public string CampoTexto { get; set; }
		/// <summary>
		/// Both date bounds are nullable, so an open-ended search leaves one side empty instead of
		/// storing a placeholder date.
		/// </summary>
		public DateTime? CampoFechaDesde { get; set; }
		public DateTime? CampoFechaHasta { get; set; }
		public string CampoTribunal { get; set; }
		public string CampoSala { get; set; }
		/// <summary>
		/// When null, the search is not linked to any Carpeta.
		/// </summary>
		public int? CarpetaID { get; set; }
		public virtual Carpeta Carpeta { get; set; }
	}
}
