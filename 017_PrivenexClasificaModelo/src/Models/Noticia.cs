/*
 * News entity with an HTML title and text, a date, a topic, an optional source, an optional image
 * and a load date.
 */
using System;
using System.ComponentModel.DataAnnotations;

namespace Privenex.Clasifica.Modelo.Models
{
	public class Noticia
	{
		/// <summary>
		/// Sets FechaCarga to today's local date at midnight; when Entity Framework loads a row,
		/// the stored value replaces it.
		/// </summary>
		public Noticia()
		{
			this.FechaCarga = DateTime.Now.Date;
		}
		public int ID { get; set; }
		[DataType(DataType.Html)]
		public string Titulo { get; set; }
		[DataType(DataType.Html)]
		public string Texto { get; set; }
		public DateTime Fecha { get; set; }
		public string Tema { get; set; }
		public int? FuenteID { get; set; }
		public Fuente Fuente { get; set; }
		public DateTime FechaCarga { get; set; }
		public byte[] Imagen { get; set; }
	}
}
