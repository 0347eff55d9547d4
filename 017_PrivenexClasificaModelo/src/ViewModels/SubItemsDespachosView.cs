/*
 * A sub-item of a Despacho item, with FobDol, TotalUnid and PrecioUnitario as text plus its own
 * suffix lines.
 */
using System.Collections.Generic;

namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class SubItemsDespachosView
    {
        public string SubItem { get; set; }
        public string FobDol { get; set; }
        public string TotalUnid { get; set; }
        public string PrecioUnitario { get; set; }
        public List<SubItems_Sufijos_MarcaModeloVersionView> SufijosMarcaModeloVersion { get; set; }

        /// <summary>
        /// The suffix list starts empty so lines can be added directly.
        /// </summary>
        public SubItemsDespachosView() {
            this.SufijosMarcaModeloVersion = new List<SubItems_Sufijos_MarcaModeloVersionView>();
        }
    }
}
