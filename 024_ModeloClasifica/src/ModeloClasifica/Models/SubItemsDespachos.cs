/*
 * Holds one SubItem under a Despacho item, keyed by Despacho, Item and SubItem, with nullable
 * FobDol, TotalUnid and PrecioUnitario. GetView turns the SubItem number and the three amounts
 * into strings.
 */
namespace ModeloClasifica.Models
{
    public class SubItemsDespachos
    {
        public string Despacho { get; set; }
        public int Item { get; set; }
        public int SubItem { get; set; }
        public double? FobDol { get; set; }
        public double? TotalUnid { get; set; }
        public double? PrecioUnitario { get; set; }
        public string Fecha { get; set; }

        
        /// <summary>
        /// Despacho, Item and Fecha are not carried into the view. A null amount becomes an empty
        /// string, while a SubItem of 0 becomes "0".
        /// </summary>
        public ViewModels.SubItemsDespachosView GetView()
        {
            ViewModels.SubItemsDespachosView subitemview = new ViewModels.SubItemsDespachosView()
                                                     {
                                                         SubItem = this.SubItem.ToString(),
                                                         FobDol = this.FobDol.ToString(),
                                                         PrecioUnitario = this.PrecioUnitario.ToString(),
                                                         TotalUnid = this.TotalUnid.ToString()

                                                     };
            return subitemview;
        }
    }
}
