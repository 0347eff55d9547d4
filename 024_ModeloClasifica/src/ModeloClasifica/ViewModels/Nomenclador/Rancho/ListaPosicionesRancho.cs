/*
 * Holds PosicionRancho entries in a list that starts empty. Its CantidadRegistros count is not
 * derived from the list by this class.
 */
using System.Collections.Generic;
using ModeloClasifica.Models;

namespace ModeloClasifica.ViewModels.Nomenclador.Rancho
{
    public class ListaPosicionesRancho
    {
        public List<PosicionRancho> Posiciones { get; set; }
        public int CantidadRegistros { get; set; }

        public ListaPosicionesRancho()
        {
            Posiciones = new List<PosicionRancho>();
        }
    }
}
