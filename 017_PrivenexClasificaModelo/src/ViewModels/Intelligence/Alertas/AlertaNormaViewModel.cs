/*
 * View shapes for norm alerts, built on two empty abstract bases: ActivacionAlertaView for
 * activation entries and AlertaProgramadaView for alert definitions. The bases declare no members,
 * so code holding a list typed by a base must cast each item to the derived type to read its
 * fields.
 */
using Privenex.Clasifica.Modelo.Models;
using System;
using System.Collections.Generic;

namespace Privenex.Clasifica.Modelo.ViewModels.Intelligence.Alertas
{
    public class ActivacionAlertaNormaView : ActivacionAlertaView
    {
        public ClaveValor NormaActivadora { get; set; }
        public ClaveValor NormaActivada { get; set; }
        public int TipoActivacion { get; set; }
        public DateTime Fecha { get; set; }
    }

    public class AlertaNormaView : AlertaProgramadaView
    {
        public int ID { get; set; }
        public int NormaID { get; set; }
        public int UserId { get; set; }
        public DateTime FechaCarga { get; set; }
        public bool Activa { get; set; }
        public ClaveValor Norma { get; set; }
        /// <summary>
        /// No constructor sets this collection, so it is null on a new AlertaNormaView.
        /// </summary>
        public virtual ICollection<TipoActivacionAlertaNormaView> TiposActivacion { get; set; }
    }

    public class TipoActivacionAlertaNormaView
    {
        public int ID { get; set; }
        public string Nombre { get; set; }
    }

    public abstract class ActivacionAlertaView
    {
    }

    public abstract class AlertaProgramadaView
    {
    }
}
