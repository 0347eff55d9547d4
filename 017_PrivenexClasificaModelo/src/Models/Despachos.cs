/*
 * Entity for one customs declaration, keyed by its Despacho string, holding amounts, currencies,
 * dates and status. GetView turns it into a DespachoView whose fields are all strings, ready for
 * display.
 */
using System;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using Privenex.Clasifica.Modelo.ViewModels;

namespace Privenex.Clasifica.Modelo.Models
{
	public class Despachos
	{
		/// <summary>
		/// Single-column primary key, so each Despacho value can appear only once in this table.
		/// </summary>
		[Key]
		[Column(Order = 0)]
		public string Despacho { get; set; }
		public string CodigoLetra { get; set; }
		public string CondVenta { get; set; }
		public string DocumentoTransporte { get; set; }
		public string Deposito { get; set; }
		public string Aduana { get; set; }
		public string ImportExport { get; set; }
		public string Estado { get; set; }
		public string DivisaFlete { get; set; }
		public double? MontoFlete { get; set; }
		public string DivisaSeguro { get; set; }
		public double? MontoSeguro { get; set; }
		public string DivisaFOB { get; set; }
		public double? MontoFOB { get; set; }
		public string Transporte { get; set; }
		public double? ValorAduanaDolar { get; set; }
		public double? CantidadBultos { get; set; }
		public double? PesoBrutoBultos { get; set; }
		/// <summary>
		/// These three are stored as SQL date columns, so any time of day is dropped on save.
		/// </summary>
		[Column(TypeName = "Date")]
		public DateTime? FechaOficializacion { get; set; }
		[Column(TypeName = "Date")]
		public DateTime? FechaEmbarque { get; set; }
		[Column(TypeName = "Date")]
		public DateTime? FechaVencimientoEmbarque { get; set; }
		public string Desconocido1 { get; set; }
		public string Desconocido2 { get; set; }
		public double? Desconocido3 { get; set; }
		public string CUIT { get; set; }
		/// <summary>
		/// A text field distinct from the three DateTime columns above; nothing here converts
		/// between them.
		/// </summary>
		public string Fecha { get; set; }
		public string FechaDesconocida1 { get; set; }
		public string FechaDesconocida2 { get; set; }
		public string FechaDesconocida3 { get; set; }
		public string FechaDesconocida4 { get; set; }
		public string FechaDesconocida5 { get; set; }
		public string FechaDesconocida6 { get; set; }
		public string FechaDesconocida7 { get; set; }
		public double FOBTotalDolar { get; set; }
		public double FleteDolar { get; set; }
		public int Año { get; set; }
		public int Mes { get; set; }
		/// <summary>
		/// Copies the identity, location, status and amount fields into the view, leaving out the
		/// dates, Año, Mes, FOBTotalDolar, FleteDolar and the Desconocido fields. Each nullable
		/// double becomes an empty string when null and otherwise formats with the current culture,
		/// so MontoFOB = 1234.5 shows as "1234,5" under a comma-decimal culture.
		/// </summary>
		public DespachoView GetView()
		{
			return new DespachoView 
			{
				Despacho = this.Despacho, 
				CodigoLetra = this.CodigoLetra,
				CondVenta = this.CondVenta,
				DocumentoTransporte = this.DocumentoTransporte,
				Deposito = this.Deposito,
				Aduana = this.Aduana,
				ImportExport = this.ImportExport,
				Estado = this.Estado,
				DivisaFlete = this.DivisaFlete,
				MontoFlete = this.MontoFlete.ToString(),
				DivisaSeguro = this.DivisaSeguro,
				MontoSeguro = this.MontoSeguro.ToString(),
				DivisaFOB = this.DivisaFOB,
				MontoFOB = this.MontoFOB.ToString(),
				Transporte = this.Transporte,
				ValorAduanaDolar = this.ValorAduanaDolar.ToString(),
				CantidadBultos = this.CantidadBultos.ToString(),
				PesoBrutoBultos = this.PesoBrutoBultos.ToString(),
				CUIT = this.CUIT,
			};
		}
	}
}
