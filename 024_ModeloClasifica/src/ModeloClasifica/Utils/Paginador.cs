/*
 * Holds Pagina, TamañoPagina, an Accion string and a nullable CantidadRegistros. It does no paging
 * math itself.
 */
namespace ModeloClasifica.Utils
{
    public class Paginador
    {
        public int Pagina { get; set; }

        public int? CantidadRegistros { get; set; }

        public int TamañoPagina { get; set; }

        public string Accion { get; set; }
    }
}
