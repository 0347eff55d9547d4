/*
 * The three directions AgregarCarga tries, in order: right, front, then top.
 */
namespace Privenex.Clasifica.Modelo.Models.Containers
{
    public enum TipoUbicacion
    {
        Derecha = 1,
        Adelante = 2,
        Arriba = 3
    }
}
