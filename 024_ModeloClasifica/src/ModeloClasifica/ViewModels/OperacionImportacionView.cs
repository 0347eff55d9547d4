using System.Collections.Generic;

namespace ModeloClasifica.ViewModels
{
    /// <summary>
    /// Despacho de Importación
    /// </summary>
    public class DespachoView
    {
        /// <summary>
        /// Número
        /// </summary>
        public string Despacho { get; set; }
        /// <summary>
        /// Código Letra
        /// </summary>
        public string CodigoLetra { get; set; }
        /// <summary>
        /// Condición de Venta
        /// </summary>
        public string CondVenta { get; set; }
        /// <summary>
        /// Documento de Transporte
        /// </summary>
        public string DocumentoTransporte { get; set; }
        /// <summary>
        /// Depósito
        /// </summary>
        public string Deposito { get; set; }
        /// <summary>
        /// Aduana
        /// </summary>
        public string Aduana { get; set; }
        /// <summary>
        /// Importación o Exportación
        /// </summary>
        public string ImportExport { get; set; }
        /// <summary>
        /// Estado
        /// </summary>
        public string Estado { get; set; }
        /// <summary>
        /// Divisa del Flete
        /// </summary>
        public string DivisaFlete { get; set; }
        /// <summary>
        /// Monto del Flete
        /// </summary>
        public string MontoFlete { get; set; }
        /// <summary>
        /// Divisa del Seguro
        /// </summary>
        public string DivisaSeguro { get; set; }
        /// <summary>
        /// Monto del Seguro
        /// </summary>
        public string MontoSeguro { get; set; }
        /// <summary>
        /// Divisa de FOB
        /// </summary>
        public string DivisaFOB { get; set; }
        /// <summary>
        /// Monto del FOB
        /// </summary>
        public string MontoFOB { get; set; }
        /// <summary>
        /// Transporte
        /// </summary>
        public string Transporte { get; set; }
        /// <summary>
        /// Valor Aduana en dólares
        /// </summary>
        public string ValorAduanaDolar { get; set; }
        /// <summary>
        /// Cantidad de Bultos
        /// </summary>
        public string CantidadBultos { get; set; }
        /// <summary>
        /// Peso Bruto de Bultos
        /// </summary>
        public string PesoBrutoBultos { get; set; }
        /// <summary>
        /// Fecha de Oficialización
        /// </summary>
        public string FechaOficializacion { get; set; }
        /// <summary>
        /// Fecha de Embarque
        /// </summary>
        public string FechaEmbarque { get; set; }
        /// <summary>
        /// Fecha de Vencimiento de Embarque
        /// </summary>
        public string FechaVencimientoEmbarque { get; set; }
        /// <summary>
        /// Left null until a caller assigns it.
        /// </summary>
        public string CUIT { get; set; }

        /// <summary>
        /// No constructor creates this list, so Items stays null until it is assigned. Check for
        /// null before iterating.
        /// </summary>
        public List<ItemsDespachosView> Items { get; set; }
    }

    /// <summary>
    /// Condensed row for dispatch listings. Unlike DespachoView, it holds the FOB amount as a
    /// number.
    /// </summary>
    public class DespachoViewLista
    {
        public string Numero { get; set; }
        public string FechaOficializacion { get; set; }
        public string FechaEmbarque { get; set; }
        public string CondVenta { get; set; }
        public string Aduana { get; set; }
        public string Estado { get; set; }
        public string DivisaFOB { get; set; }
        /// <summary>
        /// The amount is nullable, so a dispatch with no FOB amount can be told apart from one
        /// whose amount is 0. In DespachoView the same figure is a string.
        /// </summary>
        public double? MontoFOB { get; set; }
    }

    /// <summary>
    /// Item de Despacho de Importación
    /// </summary>
    public class ItemsDespachosView
    {
        /// <summary>
        /// Número de Item del despacho
        /// </summary>
        public string Item { get; set; }
        /// <summary>
        /// Destinación
        /// </summary>
        public string Destinacion { get; set; }
        /// <summary>
        /// Posición Arancelaria
        /// </summary>
        public string PosicionArancelaria { get; set; }
        /// <summary>
        /// Posición Arancelaria GATT-ALADI
        /// </summary>
        public string PosArancelariaGATTNALADIS { get; set; }
        /// <summary>
        /// Tipo
        /// </summary>
        public string Tipo { get; set; }
        /// <summary>
        /// Unidad de Medida declarada para estadísticas
        /// </summary>
        public string UnidadDeclaradaEstadisticas { get; set; }
        /// <summary>
        /// Cantidad por Unidad declarada para Estadísticas
        /// </summary>
        public string CantUnidEstadisticas { get; set; }
        /// <summary>
        /// Unidad de Medida declarada
        /// </summary>
        public string UnidadDeclarada { get; set; }
        /// <summary>
        /// Cantidad por Unidad declarada
        /// </summary>
        public string CantUnidades { get; set; }
        /// <summary>
        /// Ajuste Incluir Divisa
        /// </summary>
        public string AjusteIncluirDivisa { get; set; }
        /// <summary>
        /// Total Kg. Neto
        /// </summary>
        public string TotalKgNeto { get; set; }
        /// <summary>
        /// País de Origen
        /// </summary>
        public string PaisOrigen { get; set; }
        /// <summary>
        /// País Destino
        /// </summary>
        public string PaisDestino { get; set; }
        /// <summary>
        /// Fecha de Oficialización
        /// </summary>
        public string FechaOficializacion { get; set; }
        /// <summary>
        /// Total FOB en divisa
        /// </summary>
        public string FOBTotalDivisa { get; set; }
        /// <summary>
        /// Total FOB en dólares
        /// </summary>
        public string FOBTotalDolar { get; set; }
        /// <summary>
        /// Valor Aduana en divisa
        /// </summary>
        public string ValorAduanaDivisa { get; set; }
        /// <summary>
        /// Valor Aduana en dólares
        /// </summary>
        public string ValorAduanaDolar { get; set; }

        /// <summary>
        /// Kept separately from FechaOficializacion. Both are strings, so no date format is
        /// enforced here.
        /// </summary>
        public string Fecha { get; set; }

        /// <summary>
        /// The four collections below are always created by the constructor. An item without
        /// suffixes, settlement lines, sub-items or advantages therefore shows empty lists, never
        /// null.
        /// </summary>
        public List<Items_Sufijos_MarcaModeloVersionView> SufijosMarcaModeloVersion { get; set; }
        public List<LiquidacionItemTotalView> Liquidacion { get; set; }
        public List<SubItemsDespachosView> SubItems { get; set; }
        public List<Items_VentajasView> Ventajas { get; set; }

        /// <summary>
        /// Creating every list here lets callers add entries or iterate without null checks.
        /// </summary>
        public ItemsDespachosView()
        {
            SufijosMarcaModeloVersion = new List<Items_Sufijos_MarcaModeloVersionView>();
            Liquidacion = new List<LiquidacionItemTotalView>();
            SubItems = new List<SubItemsDespachosView>();
            Ventajas= new List<Items_VentajasView>();
        }
    }

    /// <summary>
    /// Suffix value paired with brand, model and version text at item level.
    /// SubItems_Sufijos_MarcaModeloVersionView has the same shape at sub-item level.
    /// </summary>
    public class Items_Sufijos_MarcaModeloVersionView
    {
        public string SufijoValor { get; set; }
        public string MarcaModeloVersion { get; set; }
    }

    /// <summary>
    /// Advantage applied to a dispatch item, together with its date as text.
    /// </summary>
    public class Items_VentajasView
    {
        public string Ventaja { get; set; }
        public string Fecha { get; set; }
    }

    /// <summary>
    /// One settlement line of an item. Every amount and percentage is held as text, so arithmetic
    /// needs parsing first.
    /// </summary>
    public class LiquidacionItemTotalView
    {
        public string Porc { get; set; }
        public string PGC { get; set; }
        public string Importe { get; set; }
        public string Concepto { get; set; }
        public string ValorConcepto { get; set; }
        public string PGCTotal { get; set; }
        public string ImporteTotal { get; set; }
    }

    /// <summary>
    /// One page of dispatches together with the total record count used for paging.
    /// CantidadRegistros may be larger than Despachos.Count.
    /// </summary>
    public class ListaDespachos
    {
        public List<DespachoListaView> Despachos { get; set; }
        public int CantidadRegistros { get; set; }
        
        public ListaDespachos()
        {
            Despachos = new List<DespachoListaView>();
        }     
    }


    /// <summary>
    /// One page of dispatch items together with the total count across all pages.
    /// </summary>
    public class ListaItemsDespacho
    {
        public List<ItemsDespachosView> Items { get; set; }
        public int CantidadRegistros { get; set; }

        public ListaItemsDespacho()
        {
            Items = new List<ItemsDespachosView>();
        }
    }

    /// <summary>
    /// Sub-Item de Despacho de Importación
    /// </summary>
    public class SubItemsDespachosView 
    {
        /// <summary>
        /// Número de Sub-Item del Item del despacho
        /// </summary>
        public string SubItem { get; set; }
        /// <summary>
        /// FOB en Dólares
        /// </summary>
        public string FobDol { get; set; }
        /// <summary>
        /// Total de Unidades
        /// </summary>
        public string TotalUnid { get; set; }
        /// <summary>
        /// Precio Unitario del Sub-Item
        /// </summary>
        public string PrecioUnitario { get; set; }

        /// <summary>
        /// Created in the constructor, so it is never null on a new instance.
        /// </summary>
        public List<SubItems_Sufijos_MarcaModeloVersionView> SufijosMarcaModeloVersion { get; set; }

        /// <summary>
        /// Constructor de SubItemsDespachosView
        /// </summary>
        public SubItemsDespachosView() 
        {
            // Starting with an empty list lets a sub-item with no suffixes serialize as an empty
            // collection.
            SufijosMarcaModeloVersion = new List<SubItems_Sufijos_MarcaModeloVersionView>();
        }
    }

    /// <summary>
    /// Same fields as Items_Sufijos_MarcaModeloVersionView, but a separate type for sub-items.
    /// </summary>
    public class SubItems_Sufijos_MarcaModeloVersionView
    {
        public string SufijoValor { get; set; }
        public string MarcaModeloVersion { get; set; }
    }
}
