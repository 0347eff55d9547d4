/*
 * Four application kinds numbered one to four, Web through ServicioEmails.
 */
namespace Privenex.Clasifica.Modelo.Enums
{
    public enum AplicacionEnum
    {
        Web = 1,
        Escritorio = 2,
        ServicioCargas = 3,
        ServicioEmails = 4
    }
}
