/*
 * Entity that records when a user opened a ResolucionClasificacionNCM record, reached through the
 * ResolucionClasificacion navigation.
 */
using System;
using System.Data.Entity;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using Privenex.Clasifica.Modelo.Models.Usuario;

namespace Privenex.Clasifica.Modelo.Models
{
	public class AccesoResolucionClasificacion
	{
		public int ID { get; set; }
		public string UsuarioID { get; set; }
		/// <summary>
		/// Nullable, so the access row can exist without a linked user profile.
		/// </summary>
		public int? UserId { get; set; }
		public virtual UserProfile Usuario { get; set; }
		public int ResolucionClasificacionID { get; set; }
		public virtual ResolucionClasificacionNCM ResolucionClasificacion { get; set; }
		public DateTime Fecha { get; set; }
	}
}
