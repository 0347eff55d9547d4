/*
 * A numbered group of countries held as ID–text pairs; Paises starts as an empty list.
 */
using System.Collections.Generic;

namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class GrupoView
    {
        public int Numero { get; set; }
        public List<ClaveValor> Paises { get; set; }
        public GrupoView()
        {
            this.Paises = new List<ClaveValor>();
        }
    }
}
