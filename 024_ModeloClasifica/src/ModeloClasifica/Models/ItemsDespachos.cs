/*
 * Holds one item of a Despacho, keyed by the Despacho string and the Item number, with
 * classification, unit, country and value fields. GetView builds an ItemsDespachosView that holds
 * only text: Item and each nullable double go through ToString, and the string fields are copied
 * unchanged. The unit fields, TotalKgNeto, FechaOficializacion, Tipo, the ValorAduana fields and
 * the Desconocido fields are not carried into the view.
 */
using System;

namespace ModeloClasifica.Models
{
    public class ItemsDespachos
    {
        public string Despacho { get; set; }
        /// <summary>
        /// Item is a plain int, so an unset value reads as 0, and GetView renders it as "0" rather
        /// than as an empty string.
        /// </summary>
        public int Item { get; set; }
        public string Destinacion { get; set; }
        public string PosicionArancelaria { get; set; }
        public string PosArancelariaGATTNALADIS { get; set; }
        public string Desconocido1 { get; set; }
        public string Tipo { get; set; }

        public string UnidadDeclaradaEstadisticas { get; set; }
        public double? CantUnidEstadisticas { get; set; }
        public string UnidadDeclarada { get; set; }
        public double? CantUnidades { get; set; }
        public double? AjusteIncluirDivisa { get; set; }
        public double? TotalKgNeto { get; set; }
        public string Desconocido2 { get; set; }
        public string PaisOrigen { get; set; }
        public string PaisDestino { get; set; }
        public DateTime? FechaOficializacion { get; set; }
        public double? FOBTotalDivisa { get; set; }
        public double? FOBTotalDolar { get; set; }
        public double? Desconocido3 { get; set; }
        public double? Desconocido4 { get; set; }
        public double? Desconocido5 { get; set; }
        public double? ValorAduanaDivisa { get; set; }
        public double? ValorAduanaDolar { get; set; }
        public double? Desconocido6 { get; set; }
        public double? Desconocido7 { get; set; }
        public double? Desconocido8 { get; set; }
        public string Desconocido9 { get; set; }
        public double? Desconocido10 { get; set; }
        /// <summary>
        /// Fecha is a string and goes to the view as it is, with no parsing or formatting.
        /// </summary>
        public string Fecha { get; set; }

        /// <summary>
        /// Returns a new view on each call. A null double becomes an empty string, and a present
        /// value uses the current culture's format, so 12.5 can show as 12,5 under a culture with a
        /// decimal comma.
        /// </summary>
        public ViewModels.ItemsDespachosView GetView()
        {
            ViewModels.ItemsDespachosView view = new ViewModels.ItemsDespachosView()
                                                     {
                                                         AjusteIncluirDivisa = this.AjusteIncluirDivisa.ToString(),
                                                         CantUnidades = this.CantUnidades.ToString(),
                                                         CantUnidEstadisticas = this.CantUnidEstadisticas.ToString(),
                                                         Destinacion = this.Destinacion,
                                                         Fecha = this.Fecha,
                                                         FOBTotalDivisa = this.FOBTotalDivisa.ToString(),
                                                         FOBTotalDolar = this.FOBTotalDolar.ToString(),
                                                         Item = this.Item.ToString(),
                                                         PaisDestino = this.PaisDestino,
                                                         PaisOrigen = this.PaisOrigen,
                                                         PosArancelariaGATTNALADIS = this.PosArancelariaGATTNALADIS,
                                                         PosicionArancelaria = this.PosicionArancelaria
                                                     };

            return view;
        }
    }
}
