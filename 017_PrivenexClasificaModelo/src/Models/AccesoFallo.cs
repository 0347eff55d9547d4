/*
 * Entity that records when a user opened a Fallo record.
 */
using System;
using System.Data.Entity;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using Privenex.Clasifica.Modelo.Models.Usuario;

namespace Privenex.Clasifica.Modelo.Models
{
	public class AccesoFallo
	{
		public int ID { get; set; }
		/// <summary>
		/// A string user identifier kept beside the nullable numeric UserId; nothing in this class
		/// ties the two together.
		/// </summary>
		public string UsuarioID { get; set; }
		public int? UserId { get; set; }
		public virtual UserProfile Usuario { get; set; }
		public int FalloID { get; set; }
		public virtual Fallo Fallo { get; set; }
		public DateTime Fecha { get; set; }
	}
}
