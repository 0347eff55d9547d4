/*
 * Holds PosicionSumariaParticular entries and a CantidadRegistros count. The list starts empty,
 * and the count is an independent int, so it can differ from the number of entries present.
 */
using System.Collections.Generic;
using ModeloClasifica.Models;

namespace ModeloClasifica.ViewModels.Nomenclador.SumariaParticular
{
    public class ListaPosicionesSumariaParticular
    {
        public List<PosicionSumariaParticular> Posiciones { get; set; }
        public int CantidadRegistros { get; set; }

        public ListaPosicionesSumariaParticular()
        {
            Posiciones = new List<PosicionSumariaParticular>();
        }
    }
}
