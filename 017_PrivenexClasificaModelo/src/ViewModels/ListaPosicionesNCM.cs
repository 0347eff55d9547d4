/*
 * Holds PosicionNCMViewLista rows with a CantidadRegistros value that callers set, so it need not
 * match the list's length.
 */
using System.Collections.Generic;

namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class ListaPosicionesNCM
    {
        public List<PosicionNCMViewLista> Posiciones { get; set; }
        public int CantidadRegistros { get; set; }

        public ListaPosicionesNCM()
        {
            this.Posiciones = new List<PosicionNCMViewLista>();
        }
    }
}
