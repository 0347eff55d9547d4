/*
 * Pairs a SufijoValor with a MarcaModeloVersion for one sub item of a Despacho. The row is keyed
 * by Despacho, Item and SubItem and also has its own ID.
 */
namespace ModeloClasifica.Models
{
    public class SubItems_Sufijos_MarcaModeloVersion
    {
        public int ID { get; set; }
        public string Despacho { get; set; }
        public int Item { get; set; }
        public int SubItem { get; set; }
        public string SufijoValor { get; set; }
        public string MarcaModeloVersion { get; set; }
        public string Fecha { get; set; }
        
        /// <summary>
        /// GetView copies only the two strings, so the keys, ID and Fecha are not in the view.
        /// </summary>
        public ViewModels.SubItems_Sufijos_MarcaModeloVersionView GetView()
        {
            ViewModels.SubItems_Sufijos_MarcaModeloVersionView idmmview = new ViewModels.SubItems_Sufijos_MarcaModeloVersionView()
            {
                SufijoValor = this.SufijoValor,
                MarcaModeloVersion = this.MarcaModeloVersion
            };

            return idmmview;
        }
    }
}
