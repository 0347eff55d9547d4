/*
 * An ALADI nomenclature entry with an ID, Año text and its countries as ID–text pairs; Paises
 * starts empty.
 */
using System.Collections.Generic;

namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class NomenclaturaALADIBuscadorView
    {
        public int ID { get; set; }
        public string Año { get; set; }
        public List<ClaveValor> Paises { get; set; }
        public NomenclaturaALADIBuscadorView() {
            this.Paises = new List<ClaveValor>();
        }
    }
}
