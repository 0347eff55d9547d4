/*
 * A norm's ID and name together with an integer Cantidad.
 */
namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class NormasVisitadas
    {
        public int NormaID { get; set; }
        public string Norma { get; set; }
        public int Cantidad { get; set; }
    }
}
