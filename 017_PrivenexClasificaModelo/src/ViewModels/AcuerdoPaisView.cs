/*
 * Links an otorgante country and a beneficiario country to their PreferenciasArancelarias list.
 */
using System.Collections.Generic;

namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class AcuerdoPaisView
    {
        public int ID { get; set; }
        public PaisView PaisOtorgante { get; set; }
        public PaisView PaisBeneficiario { get; set; }
        public List<PreferenciaArancelariaView> PreferenciasArancelarias { get; set; }

        /// <summary>
        /// Creates both PaisView objects and the list at the start, so nested fields can be read
        /// without null checks; each country's Nombre and Codigo still start null.
        /// </summary>
        public AcuerdoPaisView() {
            this.PaisOtorgante = new PaisView();
            this.PaisBeneficiario = new PaisView();
            this.PreferenciasArancelarias = new List<PreferenciaArancelariaView>();
        }
    }
}
