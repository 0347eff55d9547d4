namespace Privenex.CargaMasiva.Net.DAL.Entities
{
    /// <summary>One row of the NCM report: an article, its NCM, the duties of the NCM (percent) and its LNA mark.</summary>
    public class FilaReporteNCM
    {
        public string idArticulo { get; set; }
        public string ncm { get; set; }
        public decimal porcDerImpoIntrazona { get; set; }
        public decimal porcDerImpoExtrazona { get; set; }
        public decimal porcDerExpo { get; set; }
        public decimal porcEstadistica { get; set; }
        public decimal porcReintegroExtrazona { get; set; }
        public decimal porcReintegroIntrazona { get; set; }
        public decimal porcGanancias { get; set; }
        public bool tieneLna { get; set; }
        public string anexoLna { get; set; }
    }

    /// <summary>An article of a catalogue with its NCM, as sent to the Clasifica web service.</summary>
    public class ArticuloNCM
    {
        public string idArticulo { get; set; }
        public string ncm { get; set; }
    }
}
