/*
 * Entity that records when a user opened a PosicionNCM record, linked through PosicionID.
 */
using System;
using System.Data.Entity;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using Privenex.Clasifica.Modelo.Models.Usuario;

namespace Privenex.Clasifica.Modelo.Models
{
	public class AccesoPosicionNCM
	{
		public int ID { get; set; }
		/// <summary>
		/// A string user identifier stored next to the nullable UserId; this class does not relate
		/// the two.
		/// </summary>
		public string UsuarioID { get; set; }
		public int? UserId { get; set; }
		public virtual UserProfile Usuario { get; set; }
		public int PosicionID { get; set; }
		public virtual PosicionNCM Posicion { get; set; }
		public DateTime Fecha { get; set; }
	}
}
