/*
 * Stores one tariff value for a position. It can optionally be tied to a type, a norm and an
 * observation exception, each through a nullable foreign-key ID paired with a navigation property.
 * ToView projects it into the lighter ArancelView.
 */
using ModeloClasifica.Models;
using ModeloClasifica.ViewModels;

namespace ModeloClasifica.Models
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

        public string Texto { get; set; }

        /// <summary>
        /// New instances start with Actualizable set to true unless the caller changes it.
        /// </summary>
        public Arancel()
        {
            Actualizable = true;
        }

        /// <summary>
        /// Only the type name, scope name and Valor are copied. A null Tipo or Tipo.Ambito leaves
        /// those view fields unset instead of failing.
        /// </summary>
        public ArancelView ToView()
        {
            ArancelView Vista = new ArancelView();

            if (Tipo != null)
            {
                Vista.Tipo = Tipo.Nombre;
                if (Tipo.Ambito != null)
                {
                    Vista.Ambito = Tipo.Ambito.Nombre;
                }
            }

            Vista.Valor = Valor;

            return Vista;
        }

    }

}
