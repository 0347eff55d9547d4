/*
 * Full detail of one Despacho: codes, transport, Deposito, Aduana, Estado, the currency and amount
 * pairs for freight, insurance and FOB, package count and weight, three dates, CUIT and its item
 * list.
 */
using System.Collections.Generic;

namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class DespachoView
    {
        public string Despacho { get; set; }

        public string CodigoLetra { get; set; }

        public string CondVenta { get; set; }

        public string DocumentoTransporte { get; set; }

        public string Deposito { get; set; }

        public string Aduana { get; set; }

        public string ImportExport { get; set; }

        public string Estado { get; set; }

        /// <summary>
        /// Each amount is held as text beside its currency, as with DivisaFlete and MontoFlete, so
        /// any arithmetic must parse the text first.
        /// </summary>
        public string DivisaFlete { get; set; }

        public string MontoFlete { get; set; }

        public string DivisaSeguro { get; set; }

        public string MontoSeguro { get; set; }

        public string DivisaFOB { get; set; }

        public string MontoFOB { get; set; }

        public string Transporte { get; set; }

        public string ValorAduanaDolar { get; set; }

        public string CantidadBultos { get; set; }

        public string PesoBrutoBultos { get; set; }
        public string FechaOficializacion { get; set; }
        public string FechaEmbarque { get; set; }
        public string FechaVencimientoEmbarque { get; set; }
        public string CUIT { get; set; }
        /// <summary>
        /// There is no constructor, so Items stays null until assigned, and code that adds items
        /// must create the list first.
        /// </summary>
        public List<ItemsDespachosView> Items { get; set; }
    }
}
