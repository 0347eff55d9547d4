/*
 * A flat pair of a Grupo number and a Pais name.
 */
namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class PaisGrupoView
    {
        public int Grupo { get; set; }
        public string Pais { get; set; }
    }
}
