/*
 * An agreement with a name, its country pairs and a NormasOrigenView.
 */
using Privenex.Clasifica.Modelo.ViewModels.Legislacion;
using System.Collections.Generic;

namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class AcuerdoComercialView
    {
        public int ID { get; set; }
        public string Nombre { get; set; }
        public List<AcuerdoPaisView> AcuerdoPaises { get; set; }
        public NormasOrigenView NormasOrigen { get; set; }
        
        /// <summary>
        /// AcuerdoPaises starts as an empty list, but NormasOrigen stays null until it is assigned.
        /// </summary>
        public AcuerdoComercialView() {
            this.AcuerdoPaises = new List<AcuerdoPaisView>();
        }
    }
}
