/*
 * A Fallo row with NroExpediente, Texto, Autos, Fecha, Tribunal and Sala, and its summaries as
 * ID–text pairs.
 */
using System.Collections.Generic;

namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class FalloLista
    {
        public int ID { get; set; }
        public string NroExpediente { get; set; }
        public string Texto { get; set; }
        public string Autos { get; set; }
        public string Fecha { get; set; }
        public string Tribunal { get; set; }
        public string Sala { get; set; }
        public List<ClaveValor> Resumenes { get; set; }
        /// <summary>
        /// Resumenes starts empty, so a ruling with no summaries yields an empty list rather than
        /// null.
        /// </summary>
        public FalloLista() {
            this.Resumenes = new List<ClaveValor>();
        }
    }
}
