/*
 * One ALADI position with its Texto and Año and the AcuerdoComercialView entries attached to it.
 */
using System.Collections.Generic;

namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class PosicionALADIView
    {
        public int ID { get; set; }
        public string Posicion { get; set; }
        public string Texto { get; set; }
        public string Año { get; set; }
        public List<AcuerdoComercialView> Acuerdos { get; set; }

        /// <summary>
        /// Acuerdos starts as an empty list.
        /// </summary>
        public PosicionALADIView() {
            Acuerdos = new List<AcuerdoComercialView>();
        }
    }
}
