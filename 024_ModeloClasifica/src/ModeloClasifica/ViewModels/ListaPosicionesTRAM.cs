/*
 * Same pattern for PosicionTRAMViewLista: a list created empty at construction, plus a
 * CantidadRegistros count kept apart from the list's own Count.
 */
using System.Collections.Generic;
using ModeloClasifica.Models;

namespace ModeloClasifica.ViewModels
{
    public class ListaPosicionesTRAM
    {
        public List<PosicionTRAMViewLista> Posiciones { get; set; }
        public int CantidadRegistros { get; set; }

        public ListaPosicionesTRAM()
        {
            Posiciones = new List<PosicionTRAMViewLista>();
        }
    }
}
