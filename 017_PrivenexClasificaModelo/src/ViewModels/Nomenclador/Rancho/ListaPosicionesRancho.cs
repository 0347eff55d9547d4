/*
 * Page of PosicionRancho rows with a separately set total count; the constructor starts the list
 * empty.
 */
using Privenex.Clasifica.Modelo.Models;
using System.Collections.Generic;

namespace Privenex.Clasifica.Modelo.ViewModels.Nomenclador.Rancho
{
    public class ListaPosicionesRancho
    {
        public List<PosicionRancho> Posiciones { get; set; }

        public int CantidadRegistros { get; set; }

        public ListaPosicionesRancho()
        {
            this.Posiciones = new List<PosicionRancho>();
        }
    }
}
