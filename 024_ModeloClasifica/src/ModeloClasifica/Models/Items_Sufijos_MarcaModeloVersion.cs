/*
 * Pairs a SufijoValor with a MarcaModeloVersion for one Despacho item. GetView copies only those
 * two strings, so Despacho, Item and Fecha are not carried into the view.
 */
namespace ModeloClasifica.Models
{
    public class Items_Sufijos_MarcaModeloVersion
    {
        public string Despacho { get; set; }
        public int Item { get; set; }
        public string SufijoValor { get; set; }
        public string MarcaModeloVersion { get; set; }
        public string Fecha { get; set; }

        public ViewModels.Items_Sufijos_MarcaModeloVersionView GetView()
        {
            ViewModels.Items_Sufijos_MarcaModeloVersionView idmmview = new ViewModels.Items_Sufijos_MarcaModeloVersionView()
            {
                SufijoValor = this.SufijoValor,
                MarcaModeloVersion = this.MarcaModeloVersion
            };

            return idmmview;
        }
    }
}
