/*
 * System news item with its text, date, an optional Modulo and a collection of
 * NovedadSistemaImagen images from the Informacion namespace.
 */
using System;
using System.Collections.Generic;

namespace Privenex.Clasifica.Modelo.Models
{
  public class NovedadSistema
  {
		public int ID { get; set; }
		public string Texto { get; set; }
		public DateTime Fecha { get; set; }
		public int? ModuloID { get; set; }
		public virtual Modulo Modulo { get; set; }
		public virtual ICollection<Informacion.NovedadSistemaImagen> Imagenes { get; set; }
	}
}
