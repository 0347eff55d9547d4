/*
 * Pairs a list of PosicionRemo with a CantidadRegistros count. The constructor makes the list
 * empty, and the count is set separately.
 */
using System.Collections.Generic;
using ModeloClasifica.Models;

namespace ModeloClasifica.ViewModels
{
    public class ListaPosicionesRemo
    {
        public List<PosicionRemo> Posiciones { get; set; }
        public int CantidadRegistros { get; set; }

        public ListaPosicionesRemo()
        {
            Posiciones = new List<PosicionRemo>();
        }
    }
}
