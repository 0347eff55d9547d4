/*
 * Pairs a SufijoValor with its MarcaModeloVersion text for a sub-item.
 */
namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class SubItems_Sufijos_MarcaModeloVersionView
    {
        public string SufijoValor { get; set; }
        public string MarcaModeloVersion { get; set; }
    }
}
