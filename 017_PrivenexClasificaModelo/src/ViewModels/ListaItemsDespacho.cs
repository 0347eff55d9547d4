/*
 * Wraps ItemsDespachosView entries with a count that is set independently of Items.Count.
 */
using System.Collections.Generic;

namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class ListaItemsDespacho
    {
        public List<ItemsDespachosView> Items { get; set; }
        public int CantidadRegistros { get; set; }

        /// <summary>
        /// Items starts as an empty list.
        /// </summary>
        public ListaItemsDespacho()
        {
            this.Items = new List<ItemsDespachosView>();
        }
    }
}
