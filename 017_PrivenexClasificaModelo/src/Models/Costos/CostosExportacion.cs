/*
 * Holds one export cost budget: the exporter and buyer, shipment and customs data, the FOB value
 * with its currency and exchange rate, the customs value, duties, refunds and taxes with their
 * percentages, a list of other expenses, and the resulting totals. Each party is stored twice. It
 * has an optional link to a client record, and it also has its own copied CUIT, name and address
 * text, so the budget keeps those values even when no client is linked. Every amount is a nullable
 * float, where null means not entered, and the class computes none of them itself.
 */
namespace Privenex.Clasifica.Modelo.Models.Costos
{
    using System;
    using System.Collections.Generic;
    using System.ComponentModel.DataAnnotations.Schema;

    public class CostosExportacion
    {
        /// <summary>
        /// The constructor sets an FOB exchange rate of 1 and the currency key 1151. It also starts
        /// OtrosGastos as an empty list, so expenses can be added at once without a null check.
        /// </summary>
        public CostosExportacion()
        {
            TipoCambioDivisaFOB = 1;
            DivisaIDFOB = 1151;
            OtrosGastos = new List<GastoCostosExportacion>();
        }

        public int ID { get; set; }
        public string Nombre { get; set; }

        public int? LogoID { get; set; }
        public virtual Usuario.Logo Logo { get; set; }

        public int? ClienteIDExportador { get; set; }
        /// <summary>
        /// Exportador and Comprador both point at the same client type, so each one names its own
        /// key property through ForeignKey.
        /// </summary>
        [ForeignKey("ClienteIDExportador")]
        public virtual Usuario.Cliente Exportador { get; set; }
        public string CUITExportador { get; set; }
        public string NombreExportador { get; set; }
        public string DireccionExportador { get; set; }

        public int? ClienteIDComprador { get; set; }
        [ForeignKey("ClienteIDComprador")]
        public virtual Usuario.Cliente Comprador { get; set; }
        public string CUITComprador { get; set; }
        public string NombreComprador { get; set; }
        public string DireccionComprador { get; set; }

        public string NumeroReferencia { get; set; }
        public string NumeroDocumentoTransporte { get; set; }
        public DateTime? FechaEmbarque { get; set; }
        public DateTime? FechaArribo { get; set; }

        public int? AduanaID { get; set; }
        public virtual Aduana Aduana { get; set; }

        public string Despachante { get; set; }
        public int? CondicionVentaID { get; set; }
        public virtual CondicionVenta CondicionVenta { get; set; }

        public float? GastosAnteriorFOB { get; set; }
        public float? GastosPosteriorFOB { get; set; }

        public int? PosicionNCMID { get; set; }
        public virtual PosicionNCM PosicionNCM { get; set; }

        public string AjusteTexto { get; set; }
        public string Comentarios { get; set; }

        public float? CantidadDeclarada { get; set; }
        public float? PrecioOficial { get; set; }

        public float? FOB { get; set; }
        public int? DivisaIDFOB { get; set; }
        /// <summary>
        /// ForeignKey links DivisaFOB to DivisaIDFOB, the key the constructor sets to 1151.
        /// </summary>
        [ForeignKey("DivisaIDFOB")]
        public virtual Divisa DivisaFOB { get; set; }
        public float? TipoCambioDivisaFOB { get; set; }
        public float? Comisiones { get; set; }
        public float? AjusteIncluir { get; set; }
        public float? AjusteDeducir { get; set; }

        public float? InsumosImportadosTemporalmente { get; set; }
        public float? InsumosImportadosConsumo { get; set; }

        /// <summary>
        /// ValorAduanaDolar and ValorAduanaDivisa are stored side by side. Nothing here keeps them
        /// consistent with FOB or TipoCambioDivisaFOB, so the code that fills them must do that.
        /// </summary>
        public float? ValorAduanaDolar { get; set; }
        public float? ValorAduanaDivisa { get; set; }

        public float? DerechoExportacion { get; set; }
        public float? DerechoExportacionPorcentaje { get; set; }
        public float? Coeficiente { get; set; }
        public float? BaseReintegro { get; set; }
        public float? Reintegro { get; set; }
        public float? ReintegroPorcentaje { get; set; }
        public float? AnticipoImpuestoGanacias { get; set; }
        public float? AnticipoImpuestoGanaciasPorcentaje { get; set; }
        public float? ArancelSIM { get; set; }
        public float? ServicioGuardaDigitalizacion { get; set; }

        public virtual ICollection<GastoCostosExportacion> OtrosGastos { get; set; }

        public float? TotalPagar { get; set; }
        public float? TotalCobrar { get; set; }
        public float? TotalGarantizar { get; set; }
        public int? UserId { get; set; }
        public virtual Usuario.UserProfile Usuario { get; set; }
    }
}
