/*
 * Holds one Despachos record as flat fields, mostly strings and nullable doubles, and turns it
 * into a DespachoView through GetView. GetView copies the string fields unchanged and turns each
 * nullable double into a string, so the view carries only text. The date fields, the Desconocido
 * and FechaDesconocida fields, Fecha, FOBTotalDolar, FleteDolar, Año and Mes are not carried into
 * the view.
 */
using System;

namespace ModeloClasifica.Models
{
    public class Despachos
    {
        public string Despacho { get; set; }
        public string CodigoLetra { get; set; }
        public string CondVenta { get; set; }
        public string DocumentoTransporte { get; set; }
        public string Deposito { get; set; }
        public string Aduana { get; set; }
        public string ImportExport { get; set; }
        public string Estado { get; set; }
        public string DivisaFlete { get; set; }
        /// <summary>
        /// These amounts are nullable, so a null stays distinct from 0 here; GetView turns a null
        /// into an empty string.
        /// </summary>
        public double? MontoFlete { get; set; }
        public string DivisaSeguro { get; set; }
        public double? MontoSeguro { get; set; }
        public string DivisaFOB { get; set; }
        public double? MontoFOB { get; set; }
        public string Transporte { get; set; }
        public double? ValorAduanaDolar { get; set; }
        public double? CantidadBultos { get; set; }
        public double? PesoBrutoBultos { get; set; }
        public DateTime? FechaOficializacion { get; set; }
        public DateTime? FechaEmbarque { get; set; }
        public DateTime? FechaVencimientoEmbarque { get; set; }
        public string Desconocido1 { get; set; }
        public string Desconocido2 { get; set; }
        public double? Desconocido3 { get; set; }
        public string CUIT { get; set; }

        public string Fecha { get; set; }

        public string FechaDesconocida1 { get; set; }
        public string FechaDesconocida2 { get; set; }
        public string FechaDesconocida3 { get; set; }
        public string FechaDesconocida4 { get; set; }
        public string FechaDesconocida5 { get; set; }
        public string FechaDesconocida6 { get; set; }
        public string FechaDesconocida7 { get; set; }

        /// <summary>
        /// Unlike the Monto fields, these are non-nullable and default to 0. GetView does not copy
        /// them.
        /// </summary>
        public double FOBTotalDolar { get; set; }
        public double FleteDolar { get; set; }

        public int Año { get; set; }
        public int Mes { get; set; }


        /// <summary>
        /// Builds a new DespachoView on each call. ToString on a null double? gives an empty
        /// string, and a present value is formatted with the current culture, so 1234.5 can come
        /// out as 1234,5 under a culture that uses a decimal comma.
        /// </summary>
        public ViewModels.DespachoView GetView()
        {
            ViewModels.DespachoView despachoview = new ViewModels.DespachoView()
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
                CUIT = this.CUIT
            };

            return despachoview;
        }
    }
}
