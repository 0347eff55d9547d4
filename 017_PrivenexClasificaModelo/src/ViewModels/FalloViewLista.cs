/*
 * A lighter Fallo row without Texto or Autos that keeps Resumenes as ID–text pairs.
 */
using System.Collections.Generic;

namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class FalloViewLista
    {
        public int ID { get; set; }
        public string NroExpediente { get; set; }
        public string Fecha { get; set; }
        public string Tribunal { get; set; }
        public string Sala { get; set; }
        public List<ClaveValor> Resumenes { get; set; }

        /// <summary>
        /// Resumenes starts empty so callers can add to it directly.
        /// </summary>
        public FalloViewLista() {
            this.Resumenes = new List<ClaveValor>();
        }
    }
}
