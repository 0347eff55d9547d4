/*
 * Holds FalloViewLista rows and a CantidadRegistros count that is kept apart from the list's own
 * size.
 */
using System.Collections.Generic;

namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class ListaFallos
    {
        public List<FalloViewLista> Fallos { get; set; }
        public int CantidadRegistros { get; set; }
        public ListaFallos()
        {
            this.Fallos = new List<FalloViewLista>();
        }
    }
}
