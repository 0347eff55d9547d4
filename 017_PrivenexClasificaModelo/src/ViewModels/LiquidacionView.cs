/*
 * A flat Liquidacion row per Item holding Concepto, ValorConcepto, Obligacion, Importe,
 * BaseImponibleConcepto, CoeficienteConcepto and Fecha, all as text.
 */
namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class LiquidacionView
    {
        public string Item { get; set; }
        public string Concepto { get; set; }
        public string ValorConcepto { get; set; }
        public string Obligacion { get; set; }
        public string Desconocido1 { get; set; }
        public string Importe { get; set; }
        public string BaseImponibleConcepto { get; set; }
        public string CoeficienteConcepto { get; set; }
        public string Fecha { get; set; }
    }
}
