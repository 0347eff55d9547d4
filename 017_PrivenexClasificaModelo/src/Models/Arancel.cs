/*
 * Stores one tariff rate for a position, optionally tied to a tariff type, a norm and an
 * observation exception, and turns it into a display view.
 */
using System.ComponentModel.DataAnnotations;
using Privenex.Clasifica.Modelo.ViewModels;

namespace Privenex.Clasifica.Modelo.Models
{
    public class Arancel
    {
        public int ID { get; set; }

        public float Valor { get; set; }

        public bool Actualizable { get; set; }

        public int? TipoID { get; set; }
        public virtual TipoArancel Tipo { get; set; }

        public int? PosicionID { get; set; }
        public virtual PosicionNCM Posicion { get; set; }

        public int? NormaID { get; set; }
        public virtual Norma Norma { get; set; }

        public int? ExcepcionObservacionID { get; set; }
        public virtual ExcepcionObservacion ExcepcionObservacion { get; set; }

        [DataType(DataType.Html)]
        public string Texto { get; set; }

        /// <summary>
        /// Actualizable defaults to true, so a tariff must be marked explicitly before updating is
        /// turned off.
        /// </summary>
        public Arancel()
        {
            this.Actualizable = true;
        }

        /// <summary>
        /// The view gets the type name, and that type's Ambito name, only when those relations are
        /// loaded; otherwise they stay at their defaults. Valor is always copied, while Texto, the
        /// position, the norm and the exception are not carried over.
        /// </summary>
        public ArancelView ToView()
        {
            ArancelView Arancel = new ArancelView();
            if (this.Tipo != null)
            {
                Arancel.Tipo = this.Tipo.Nombre;
                if (this.Tipo.Ambito != null)
                {
                    Arancel.Ambito = this.Tipo.Ambito.Nombre;
                }
            }
            Arancel.Valor = this.Valor;


            return Arancel;
        }
    }
}
