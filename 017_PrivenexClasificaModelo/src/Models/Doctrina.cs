/*
 * Doctrine article entity with a title, author, date, topic and full text, keyed by ID.
 */
using System;

namespace Privenex.Clasifica.Modelo.Models
{
	public class Doctrina
	{
		public int ID { get; set; }
		public string Titulo { get; set; }
		public string Autor { get; set; }
		public DateTime Fecha { get; set; }
		public string Texto { get; set; }
		public string Tema { get; set; }
	}
}
