/*
 * Paging state with the current page number, the page size, a nullable total record count and an
 * Accion string.
 */
using Privenex.Clasifica.Modelo.Utils;

namespace Privenex.Clasifica.Modelo.Utils
{
    public class Paginador
    {
        public int Pagina { get; set; }

        public int? CantidadRegistros { get; set; }

        public int TamañoPagina { get; set; }
        
        public string Accion { get; set; }
    }
}
