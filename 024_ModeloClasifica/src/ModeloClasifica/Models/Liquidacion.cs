/*
 * Holds one Liquidacion line of a Despacho item: a Concepto with its ValorConcepto and Obligacion,
 * plus three nullable amounts. GetView maps it to a LiquidacionView of strings, leaving out ID,
 * Despacho, Item and Desconocido1.
 */
namespace ModeloClasifica.Models
{
    public class Liquidacion
    {
        public int ID { get; set; }
        public string Despacho { get; set; }
        public int Item { get; set; }
        public string Concepto { get; set; }
        public string ValorConcepto { get; set; }
        public string Obligacion { get; set; }
        public string Desconocido1 { get; set; }
        public double? Importe { get; set; }
        public double? BaseImponibleConcepto { get; set; }
        public double? CoeficienteConcepto { get; set; }
        public string Fecha { get; set; }

        public ViewModels.LiquidacionView GetView()
        {
            ViewModels.LiquidacionView lview = new ViewModels.LiquidacionView();

            // The nullable doubles go through Nullable ToString, so a null gives an empty string.
            // A value such as 0.21 prints in the current culture, for example as 0,21.
            lview.BaseImponibleConcepto = (this.BaseImponibleConcepto).ToString();
            lview.CoeficienteConcepto = (this.CoeficienteConcepto).ToString();
            lview.Concepto = this.Concepto;
            lview.Fecha = this.Fecha;
            lview.Importe = (this.Importe).ToString();
            lview.Obligacion = this.Obligacion;
            lview.ValorConcepto = this.ValorConcepto;
            return lview;

        }
    }
}
