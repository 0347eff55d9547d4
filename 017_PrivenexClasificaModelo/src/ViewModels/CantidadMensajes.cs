/*
 * Carries a single integer message count as its only property.
 */
namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class CantidadMensajes
    {
        public int Cantidad { get ; set ; }
    }
}
