/*
 * A set of DespachoListaView rows with a record count that is set separately.
 */
using System.Collections.Generic;

namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class ListaDespachos
    {
        public List<DespachoListaView> Despachos { get; set; }
        public int CantidadRegistros { get; set; }

        /// <summary>
        /// Despachos is empty, not null, after construction.
        /// </summary>
        public ListaDespachos()
        {
            this.Despachos = new List<DespachoListaView>();
        }
    }
}
