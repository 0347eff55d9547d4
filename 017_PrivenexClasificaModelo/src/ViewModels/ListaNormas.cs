/*
 * Holds NormaViewLista rows plus a record count that is set separately; the constructor makes the
 * list empty.
 */
using System.Collections.Generic;

namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class ListaNormas
    {
        public List<NormaViewLista> Normas { get; set; }
        public int CantidadRegistros { get; set; }

        public ListaNormas()
        {
            this.Normas = new List<NormaViewLista>();
        }
    }
}
