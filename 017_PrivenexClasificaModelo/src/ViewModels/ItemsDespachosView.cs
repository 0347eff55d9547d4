/*
 * One Despacho item with its positions, units and quantities, countries, FOB and Aduana values,
 * and four child lists for suffix lines, liquidation totals, sub-items and Ventajas. Every scalar
 * is text, so numeric fields must be parsed before use.
 */
using System.Collections.Generic;

namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class ItemsDespachosView
    {
        public string Item { get; set; }
        public string Destinacion { get; set; }
        public string PosicionArancelaria { get; set; }
        public string PosArancelariaGATTNALADIS { get; set; }
        public string Tipo { get; set; }
        public string UnidadDeclaradaEstadisticas { get; set; }
        /// <summary>
        /// The statistical unit and quantity are held in fields separate from UnidadDeclarada and
        /// CantUnidades.
        /// </summary>
        public string CantUnidEstadisticas { get; set; }
        public string UnidadDeclarada { get; set; }
        public string CantUnidades { get; set; }
        public string AjusteIncluirDivisa { get; set; }
        public string TotalKgNeto { get; set; }
        public string PaisOrigen { get; set; }
        public string PaisDestino { get; set; }
        public string FechaOficializacion { get; set; }
        public string FOBTotalDivisa { get; set; }
        public string FOBTotalDolar { get; set; }
        public string ValorAduanaDivisa { get; set; }
        public string ValorAduanaDolar { get; set; }
        public string Fecha { get; set; }
        public List<Items_Sufijos_MarcaModeloVersionView> SufijosMarcaModeloVersion { get; set; }
        public List<LiquidacionItemTotalView> Liquidacion { get; set; }
        public List<SubItemsDespachosView> SubItems { get; set; }
        public List<Items_VentajasView> Ventajas { get; set; }

        /// <summary>
        /// Creates all four lists empty, so a new item can be filled without null checks;
        /// DespachoView.Items, by contrast, is not created this way.
        /// </summary>
        public ItemsDespachosView() {
            this.SufijosMarcaModeloVersion = new List<Items_Sufijos_MarcaModeloVersionView>();
            this.Liquidacion = new List<LiquidacionItemTotalView>();
            this.SubItems = new List<SubItemsDespachosView>();
            this.Ventajas = new List<Items_VentajasView>();
        }
    }
}
