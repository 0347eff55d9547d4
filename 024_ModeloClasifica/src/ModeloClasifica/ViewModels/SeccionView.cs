/*
 * Carries a Numero, a Titulo and a NotaLegal, all as strings.
 */
namespace ModeloClasifica.ViewModels
{
    public class SeccionView
    {
        public string Numero { get; set; }
        public string Titulo { get; set; }
        public string NotaLegal { get; set; }
    }
}
