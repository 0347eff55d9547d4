/*
 * Pairs a SufijoValor with its MarcaModeloVersion text for an item.
 */
namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class Items_Sufijos_MarcaModeloVersionView
    {
        public string SufijoValor { get; set; }
        public string MarcaModeloVersion { get; set; }
    }
}
