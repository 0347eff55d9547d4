/*
 * One Ventaja text with its Fecha held as text.
 */
namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class Items_VentajasView
    {
        public string Ventaja { get; set; }
        public string Fecha { get; set; }
    }
}
