/*
 * An alert a user sets on one Norma. It records the norm, the owning user, when the alert was
 * created, whether it is active, and the activation types linked to it. ToView copies these into
 * an AlertaNormaView, turning the norm into an ID and name pair and each activation type into its
 * own view.
 */
namespace Privenex.Clasifica.Modelo.Models.Intelligence.Alertas
{
    using System;
    using System.Collections.Generic;
    using System.Linq;
    using Privenex.Clasifica.Modelo.ViewModels.Intelligence.Alertas;
    using ModeloBase = Privenex.Clasifica.Modelo;

    public class AlertaNorma
    {
        /// <summary>
        /// New alerts start active, dated at construction, and with an empty type list, so the
        /// Select in ToView works before any type is added.
        /// </summary>
        public AlertaNorma()
        {
            Activa = true;
 TiposActivacion = new List<TipoActivacionAlertaNorma>();
            FechaCarga = DateTime.Now;
        }

        public int ID { get; set; }

        public int NormaID { get; set; }
        public virtual Norma Norma { get; set; }

        public int UserId { get; set; }
        public virtual Usuario.UserProfile Usuario { get; set; }

        public DateTime FechaCarga { get; set; }

        public bool Activa { get; set; }

        public virtual ICollection<TipoActivacionAlertaNorma> TiposActivacion { get; set; }

        /// <summary>
        /// Norma must be loaded, or reading its ID throws. TiposActivacion must not be null either.
        /// </summary>
        public AlertaNormaView ToView()
        {
            return new AlertaNormaView
            {
                ID = this.ID,
                NormaID = this.NormaID,
                UserId = this.UserId,
                FechaCarga = this.FechaCarga,
                Activa = this.Activa,
                Norma = new ModeloBase.ViewModels.ClaveValor
                {
                    ID = this.Norma.ID,
                    Valor = this.Norma.Nombre
                },
                TiposActivacion = this.TiposActivacion.Select(T => T.ToView()).ToList()
            };
        }
    }
}
