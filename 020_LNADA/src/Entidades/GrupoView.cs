/*
 * A numbered group of countries tagged with a criterion-value number.
 */
using System.Collections.Generic;

namespace LNADA.Entidades
{
    public class GrupoView
    {
        /// <summary>
        /// Creating the list here lets the loader iterate Paises for every group without a null
        /// check.
        /// </summary>
        public GrupoView()
        {
            Paises = new List<ClaveValor>();
        }

        public int Numero { get; set; }
        public List<ClaveValor> Paises { get; set; }
        public int ValorCriterio { get; set; }
    }
}
