/*
 * Log entry for one PosicionNCM search: the user, when it ran, how many results it returned and
 * the criteria used.
 */
using System;
using System.Data.Entity;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using Privenex.Clasifica.Modelo.Models.Usuario;

namespace Privenex.Clasifica.Modelo.Models
{
	public class BusquedaPosicionNCM
	{
		public int ID { get; set; }
		public string UsuarioID { get; set; }
		public int? UserId { get; set; }
		public virtual UserProfile Usuario { get; set; }
		public DateTime FechaBusqueda { get; set; }
		public int CantidadResultados { get; set; }
		public string CampoPosicion { get; set; }
		public string CampoTexto { get; set; }
		/// <summary>
		/// A nullable date used as a search criterion, separate from FechaBusqueda, which is the
		/// moment the search was made.
		/// </summary>
		public DateTime? Fecha { get; set; }
		public int? CarpetaID { get; set; }
		public virtual Carpeta Carpeta { get; set; }
	}
}
