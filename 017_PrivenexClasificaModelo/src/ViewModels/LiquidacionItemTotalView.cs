/*
 * One Liquidacion line of Porc, PGC, Importe, Concepto and ValorConcepto, all as text, plus two
 * further fields for totals.
 */
namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class LiquidacionItemTotalView
    {
        public string Porc { get; set; }
        public string PGC { get; set; }
        public string Importe { get; set; }
        public string Concepto { get; set; }
        public string ValorConcepto { get; set; }

        //Valores del total
        public string PGCTotal { get; set; }
        public string ImporteTotal { get; set; }
       
    }
}
