/*
 * Records one activation of a norm alert: which AlertaNorma fired, which Norma triggered it, the
 * activation type, when it happened, and whether it has been marked reviewed. ToView flattens it
 * into a view that pairs the triggering norm with the norm the alert is set on.
 */
namespace Privenex.Clasifica.Modelo.Models.Intelligence.Alertas
{
    using System;
    using ModeloBase = Privenex.Clasifica.Modelo;
    using Privenex.Clasifica.Modelo.ViewModels.Intelligence.Alertas;

    public class ActivacionAlertaNorma
    {
        /// <summary>
        /// New activations start unreviewed and are stamped with the local time of construction.
        /// </summary>
        public ActivacionAlertaNorma()
        {
            Revisada = false;
            Fecha = DateTime.Now;
        }

        public int ID { get; set; }

        public int AlertaNormaID { get; set; }
        public virtual AlertaNorma AlertaNorma { get; set; }

        public DateTime Fecha { get; set; }

        public int NormaID { get; set; }
        public virtual Norma Norma { get; set; }

        public int TipoActivacionAlertaNormaID { get; set; }
        public virtual TipoActivacionAlertaNorma TipoActivacionAlertaNorma { get; set; }

        public bool Revisada { get; set; }

        /// <summary>
        /// Norma and AlertaNorma.Norma must both be loaded, or building the pairs throws
        /// NullReferenceException. TipoActivacion receives the numeric type key, not the type's
        /// name.
        /// </summary>
        public ActivacionAlertaNormaView ToView()
        {
            return new ActivacionAlertaNormaView
            {
                Fecha = Fecha,
                NormaActivadora = new ModeloBase.ViewModels.ClaveValor
                {
                    ID = this.Norma.ID,
                    Valor = this.Norma.Nombre
                },
                NormaActivada = new ModeloBase.ViewModels.ClaveValor
                {
                    ID = this.AlertaNorma.Norma.ID,
                    Valor = this.AlertaNorma.Norma.Nombre
                },
       TipoActivacion = TipoActivacionAlertaNormaID 
            };
        }
    }
}
