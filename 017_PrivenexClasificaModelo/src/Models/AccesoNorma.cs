/*
 * Entity that records when a user opened a Norma record.
 */
using System;
using System.Data.Entity;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using Privenex.Clasifica.Modelo.Models.Usuario;

namespace Privenex.Clasifica.Modelo.Models
{
	public class AccesoNorma
	{
		public int ID { get; set; }
		/// <summary>
		/// A string identifier kept beside the nullable numeric UserId; nothing here keeps the two
		/// in step.
		/// </summary>
		public string UsuarioID { get; set; }
		public int? UserId { get; set; }
		public virtual UserProfile Usuario { get; set; }
		public int NormaID { get; set; }
		public virtual Norma Norma { get; set; }
		public DateTime Fecha { get; set; }
	}
}
