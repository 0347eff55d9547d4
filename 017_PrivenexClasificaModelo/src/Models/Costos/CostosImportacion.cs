/*
 * Records the costing of one import: importer and seller, shipment references and dates, Aduana,
 * CondicionVenta and PosicionNCM, and the amounts from which duties and taxes follow. It also
 * holds a declared-versus-criterio comparison, extra expenses and final totals. Nearly every
 * amount is a nullable float, so null marks a value not entered, and the class computes only a
 * base from FOB, freight and insurance. GastoCostosImportacion rows hang off OtrosGastos through
 * CostosImportacionID, and GastoCostosExportacion does the same for a CostosExportacion record.
 */
using Privenex.Clasifica.Modelo.Models.Usuario;
using System;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Privenex.Clasifica.Modelo.Models.Costos
{
    public class CostosImportacion
    {
        public int ID { get; set; }

        public string Nombre { get; set; }

        /// <summary>
        /// Nullable int IDs make these links optional. LogoID, AduanaID, CondicionVentaID and
        /// PosicionNCMID pair with their navigations by Entity Framework's naming convention, so
        /// they need no attribute.
        /// </summary>
        public int? LogoID { get; set; }
        public virtual Logo Logo { get; set; }

        //Importador
        public int? ClienteIDImportador { get; set; }

        /// <summary>
        /// Importador and Vendedor both point at Cliente, so each ID is tied to its navigation
        /// explicitly. The CUIT, name and address strings beside it are separate fields that can be
        /// filled with or without a linked client.
        /// </summary>
        [ForeignKey("ClienteIDImportador")]
        public virtual Cliente Importador { get; set; }

        public string CUITImportador { get; set; }

        public string NombreImportador { get; set; }

        public string DireccionImportador { get; set; } 

        //Vendedor
        public int? ClienteIDVendedor { get; set; }
        [ForeignKey("ClienteIDVendedor")]
        public virtual Cliente Vendedor { get; set; }

        public string CUITVendedor { get; set; }

        public string NombreVendedor { get; set; }

        public string DireccionVendedor { get; set; }

        public string NumeroReferencia { get; set; }

        public string NumeroDocumentoTransporte { get; set; }

        public DateTime? FechaEmbarque { get; set; }

        public DateTime? FechaArribo { get; set; }


        public int? AduanaID { get; set; }
        public virtual Aduana Aduana { get; set; }

        public string Despachante { get; set; }

        public int? CondicionVentaID { get; set; }
        public virtual CondicionVenta CondicionVenta { get; set; }

        /// <summary>
        /// Neither of these two amounts is included by GetBaseImponible.
        /// </summary>
        public float? GastosAnteriorFOB { get; set; }
        public float? GastosPosteriorFOB { get; set; }

        public int? PosicionNCMID { get; set; }
        public virtual PosicionNCM PosicionNCM { get; set; }

        public string AjusteTexto { get; set; }

        public string Comentarios { get; set; }

        //FOB
        public float? FOB { get; set; }

        public int? DivisaIDFOB { get; set; }
        /// <summary>
        /// The three Divisa navigations for FOB, freight and insurance each need an explicit
        /// ForeignKey, for the same reason as the Cliente pair.
        /// </summary>
        [ForeignKey("DivisaIDFOB")]
        public virtual Divisa DivisaFOB { get; set; }

        /// <summary>
        /// Defaults to 1 in the constructor, like the freight and insurance rates; GetBaseImponible
        /// applies none of the three.
        /// </summary>
        public float? TipoCambioDivisaFOB { get; set; }

        //Flete
        public float? Flete { get; set; }

        public int? DivisaIDFlete { get; set; }
        [ForeignKey("DivisaIDFlete")]
        public virtual Divisa DivisaFlete { get; set; }

        public float? TipoCambioDivisaFlete { get; set; }

        //Seguro
        public float? Seguro { get; set; }

        /// <summary>
        /// Seguro and PorcentajeSeguro are stored independently; nothing here derives one from the
        /// other.
        /// </summary>
        public float? PorcentajeSeguro { get; set; }

        public int? DivisaIDSeguro { get; set; }
        [ForeignKey("DivisaIDSeguro")]
        public virtual Divisa DivisaSeguro { get; set; }

        public float? TipoCambioDivisaSeguro { get; set; }

        //AjusteIncluir
        public float? AjusteIncluir { get; set; }

        //AjusteDeducir
        public float? AjusteDeducir { get; set; }

        //ValorAduanaDolar
        //ValorAduanaDivisa
        public float? ValorAduanaDolar { get; set; }
        public float? ValorAduanaDivisa { get; set; }

        //DIE
        public float? DIE { get; set; }
        /// <summary>
        /// DIE and each duty, tax and fee after it pair an amount with a percentage. Both are
        /// stored as entered, and nothing here checks one against the other.
        /// </summary>
        public float? DIEPorcentaje { get; set; }

        //DII
        public float? DII { get; set; }
        public float? DIIPorcentaje { get; set; }

        //DIPreferenciaArancelaria
        public float? DIPreferenciaArancelaria { get; set; }
        public float? DIPreferenciaArancelariaPorcentaje { get; set; }

        //DIEM
        public float? DIEM { get; set; }
        public float? DIEMPorcentaje { get; set; }

        //DIAntidumping
        public float? DIAntidumping { get; set; }
        public float? DIAntidumpingPorcentaje { get; set; }

        //TasaEstadistica
        public float? TasaEstadistica { get; set; }
        public float? TasaEstadisticaPorcentaje { get; set; }

        //ComprobacionDestino
        public float? ComprobacionDestino { get; set; }
        public float? ComprobacionDestinoPorcentaje { get; set; }

        //BaseIVA
        public float? BaseIVA { get; set; }
        /// <summary>
        /// IVA is held apart from BaseIVA, so the base, the tax and its rate are three separate
        /// stored values.
        /// </summary>
        public float? IVA { get; set; }
        public float? IVAPorcentaje { get; set; }

        //IVAAdicional
        public float? IVAAdicional { get; set; }
        public float? IVAAdicionalPorcentaje { get; set; }

        //ImpuestoGanancias
        public float? ImpuestoGanancias { get; set; }
        public float? ImpuestoGananciasPorcentaje { get; set; }

        //IngresosBrutos
        public float? IngresosBrutos { get; set; }
        public float? IngresosBrutosPorcentaje { get; set; }

        //ImpuestosInternos
        public float? ImpuestosInternos { get; set; }

        //ValorNominal
        public float? ValorNominal { get; set; }

        //CIF
        public float? CIF { get; set; }

        //ValorAduana
        public float? ValorAduana { get; set; }

        //Multa
        public float? Multa { get; set; }

        //ArancelSIM
        public float? ArancelSIM { get; set; }

        //ServicioGuardaDigitalizacion
        public float? ServicioGuardaDigitalizacion { get; set; }

        //Valores Criterio
        //FOB
        public float? FOBUnitarioDeclarado { get; set; }
        /// <summary>
        /// From here on, each value comes as a declared figure and a criterio figure side by side.
        /// DiferenciaValoresCriterio and the Porcentaje fields hold the comparison, which this
        /// class stores but does not compute.
        /// </summary>
        public float? FOBUnitarioValorCriterio { get; set; }

        //Cantidad
        public float? CantidadDeclarado { get; set; }
        public float? CantidadValorCriterio { get; set; }

        //FOB
        public float? FOBDeclarado { get; set; }
        public float? FOBValorCriterio { get; set; }

        //Flete
        public float? FleteDeclarado { get; set; }
        public float? FleteValorCriterio { get; set; }

        //Seguro
        public float? SeguroDeclarado { get; set; }
        public float? SeguroValorCriterio { get; set; }

        //CIF
        public float? CIFDeclarado { get; set; }
        public float? CIFValorCriterio { get; set; }

        //AjusteIncluir
        public float? AjusteIncluirDeclarado { get; set; }
        public float? AjusteIncluirValorCriterio { get; set; }

        //AjusteDeducir
        public float? AjusteDeducirDeclarado { get; set; }
        public float? AjusteDeducirValorCriterio { get; set; }

        //ValorAduana
        public float? ValorAduanaDeclarado { get; set; }
        public float? ValorAduanaValorCriterio { get; set; }

        //DIE + DII + DIPA + DIEM + DIAntidumping
        public float? DIDeclarado { get; set; }
        public float? DIValorCriterio { get; set; }
        public float? DIDeclaradoValorCriterioPorcentaje { get; set; }

        //ComprobacionDestino + TasaEstadistica
        public float? TEDeclarado { get; set; }
        public float? TEValorCriterio { get; set; }
        public float? TEDeclaradoValorCriterioPorcentaje { get; set; }

        //BaseIVA
        public float? BaseIVADeclarado { get; set; }
        public float? BaseIVAValorCriterio { get; set; }

        //IVA
        public float? IVADeclarado { get; set; }
        public float? IVAValorCriterio { get; set; }
        public float? IVADeclaradoValorCriterioPorcentaje { get; set; }

        //IVAAdicional
        public float? IVAAdicionalDeclarado { get; set; }
        public float? IVAAdicionalValorCriterio { get; set; }
        public float? IVAAdicionalDeclaradoValorCriterioPorcentaje { get; set; }

        public float? DiferenciaValoresCriterio { get; set; }

        /// <summary>
        /// Extra expense rows, linked back through GastoCostosImportacion.CostosImportacionID;
        /// being virtual lets Entity Framework lazy-load them.
        /// </summary>
        public virtual ICollection<GastoCostosImportacion> OtrosGastos { get; set; }

        /// <summary>
        /// Like the other totals, this is set from outside; no method in this class sums into it.
        /// </summary>
        public float? TotalPagar { get; set; }

        public float? TotalGarantizar { get; set; }

        public int? UserId { get; set; }

        public virtual UserProfile Usuario { get; set; }

        /// <summary>
        /// Starts the three exchange rates at 1 and the three currency IDs at 1151, so a new record
        /// points at that currency for FOB, freight and insurance. OtrosGastos starts as an empty
        /// list so expenses can be added without a null check.
        /// </summary>
        public CostosImportacion()
        {
            TipoCambioDivisaFlete = 1;
            TipoCambioDivisaFOB = 1;
            TipoCambioDivisaSeguro = 1;

            DivisaIDFOB = 1151;
            DivisaIDFlete = 1151;
            DivisaIDSeguro = 1151;

            OtrosGastos = new List<GastoCostosImportacion>();
        }

        /// <summary>
        /// Returns FOB + Flete + Seguro only when all three have values, and 0 otherwise; each is
        /// summed as stored, without its exchange rate. Example: FOB 1000, Flete 150, Seguro 10
        /// give 1160, while the same record with Seguro null gives 0, not 1150.
        /// </summary>
        public float GetBaseImponible()
        {
            if (FOB.HasValue)
            {
                if (Flete.HasValue)
                {
                    if (Seguro.HasValue)
                        return (float)FOB + (float)Flete + (float)Seguro;
                }
            }
            return 0;
        }
    }

    /// <summary>
    /// One extra expense of a CostosExportacion: a free-text label and an amount, linked by
    /// CostosExportacionID.
    /// </summary>
    public class GastoCostosExportacion
    {
        public int ID { get; set; }

        public string Gasto { get; set; }

        public float Valor { get; set; }

        public int CostosExportacionID { get; set; }
        public virtual CostosExportacion CostosExportacion { get; set; } 
    }

    /// <summary>
    /// The import counterpart, holding one entry of CostosImportacion.OtrosGastos.
    /// </summary>
    public class GastoCostosImportacion
    {
        public int ID { get; set; }

        public string Gasto { get; set; }

        public float Valor { get; set; }

        public int CostosImportacionID { get; set; }
        public virtual CostosImportacion CostosImportacion { get; set; }
    }
}
