/*
 * The ALADI nomenclature for one Año, holding a set of PosicionALADIListaView rows and a
 * separately set record count.
 */
using System.Collections.Generic;

namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class NomenclaturaALADIView
    {
        public int ID { get; set; }
        public string Año { get; set; }
        public List<PosicionALADIListaView> Posiciones { get; set; }
        public int CantidadRegistros { get; set; }
        /// <summary>
        /// Posiciones is empty, not null, after construction.
        /// </summary>
        public NomenclaturaALADIView() {
            this.Posiciones = new List<PosicionALADIListaView>();
        }
    }
}
