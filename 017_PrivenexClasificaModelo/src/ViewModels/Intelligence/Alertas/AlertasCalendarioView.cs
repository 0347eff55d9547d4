/*
 * Calendar alert containers: AlertasCalendarioView holds AlertaView entries, and each AlertaView
 * keeps activations and programmed alerts in two lists typed by the abstract bases. Both
 * constructors create their lists empty.
 */
using System.Collections.Generic;

namespace Privenex.Clasifica.Modelo.ViewModels.Intelligence.Alertas
{
    public class AlertasCalendarioView
    {
        public List<AlertaView> Alertas { get; set; }

        public AlertasCalendarioView()
        {
            this.Alertas = new List<AlertaView>();
        }
    }

    public class AlertaView
    {
        public List<ActivacionAlertaView> ActivacionesAlertas { get; set; }
        public List<AlertaProgramadaView> Alertas { get; set; }

        public AlertaView()
        {
            ActivacionesAlertas = new List<ActivacionAlertaView>();
            this.Alertas = new List<AlertaProgramadaView>();
        }
    }
}
