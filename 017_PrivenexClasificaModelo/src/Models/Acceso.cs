/*
 * Entity that logs one access: the user, the method, the platform, the date and the application
 * involved.
 */
using System;
using System.Data.Entity;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using Privenex.Clasifica.Modelo.Models.Usuario;
using Privenex.Clasifica.Modelo.Models.Intelligence;

namespace Privenex.Clasifica.Modelo.Models
{
	public class Acceso
	{
		public int ID { get; set; }
		/// <summary>
		/// Nullable, so an access can be saved with no user, while AplicacionID below is a plain
		/// int and always needs a value.
		/// </summary>
		public int? UserId { get; set; }
		public virtual UserProfile Usuario { get; set; }
		public string Metodo { get; set; }
		public string Plataforma { get; set; }
		public DateTime Fecha { get; set; }
		public int AplicacionID { get; set; }
		public virtual Aplicacion Aplicacion { get; set; }
	}
}
