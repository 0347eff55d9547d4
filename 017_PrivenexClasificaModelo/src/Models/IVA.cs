/*
 * Holds a VAT rate with an exception note and the positions it applies to. It decides through
 * prefix rules whether a position code is covered, and exposes a view with the ID, the rate and
 * the exception text.
 */
using System.Collections.Generic;
using System.Linq;
using ModeloClasifica.ViewModels.Nomenclador.NCM;

namespace Privenex.Clasifica.Modelo.Models
{
    public class IVA
    {
        public int ID { get; set; }

        public float Valor { get; set; }

        public string Excepcion { get; set; }

        public virtual ICollection<PosicionNCM> Posiciones { get; set; }

        public virtual ICollection<PosicionIncluirIVA> PosicionesIncluidas { get; set; }
        public virtual ICollection<PosicionExcluirIVA> PosicionesExcluidas { get; set; }


        public IVA()
        {
            this.Posiciones = new List<PosicionNCM>();
            this.PosicionesIncluidas = new List<PosicionIncluirIVA>();
            this.PosicionesExcluidas = new List<PosicionExcluirIVA>();

        }

        /// <summary>
        /// Positions and rule rows are not part of the view.
        /// </summary>
        public IVAView ToView()
        {
            return new IVAView
            {
                ID = ID,
                Valor = Valor,
                Excepcion = Excepcion
            };
        }


        /// <summary>
        /// Any include row that is a prefix sets the result to true, then any exclude row that is a
        /// prefix resets it to false, so exclusions win. Example: include 84 and exclude 8471;
        /// 84715000 gives false, 84221100 gives true, and 90181100 gives false.
        /// </summary>
        public bool PosicionIncluida(string Posicion)
        {
            bool PosicionIncluida = false;
            foreach (PosicionIncluirIVA P in this.PosicionesIncluidas)
            {
                if (Posicion.StartsWith(P.Posicion))
                {
                    PosicionIncluida = true;
                }

            }

            foreach (PosicionExcluirIVA P in this.PosicionesExcluidas)
            {
                if (Posicion.StartsWith(P.Posicion))
                {
                    PosicionIncluida = false;
                }
            }

            return PosicionIncluida;
        }

        /// <summary>
        /// Returns an empty string for no rows; otherwise it returns the Posicion values joined
        /// with commas in collection order.
        /// </summary>
        public string PosicionesIncluidasSeparadasComa()
        {
            if (this.PosicionesIncluidas.ToArray().Count() == 0)
            {
                return "";
            }

            return string.Join(",", this.PosicionesIncluidas.ToArray().Select(m => m.Posicion).ToArray());

        }


        public string PosicionesExcluidasSeparadasComa()
        {
            if (this.PosicionesExcluidas.ToArray().Count() == 0)
            {
                return "";
            }

            return string.Join(",", this.PosicionesExcluidas.ToArray().Select(m => m.Posicion).ToArray());

        }

    }
}
