/*
 * A country's Nombre and Codigo, both held as text.
 */
namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class PaisView
    {
        public string Nombre { get; set; }
        public string Codigo { get; set; }
    }
}
