/*
 * Groups ObservacionView entries under a Rubro name; Observaciones starts as an empty list.
 */
using System.Collections.Generic;

namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class RubroView
    {
        public string Nombre { get; set; }

        public List<ObservacionView> Observaciones { get; set; }
        public RubroView() {
            this.Observaciones = new List<ObservacionView>();
        }
    }
}
