/*
 * Wraps ResolucionClasificacionViewLista rows together with a count.
 */
using System.Collections.Generic;

namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class ListaResolucionesClasificacion
    {
        public List<ResolucionClasificacionViewLista> ResolucionesClasificacion { get; set; }
        public int CantidadRegistros { get; set; }
    
        /// <summary>
        /// Starts the list empty so results can be appended; CantidadRegistros stays 0 until it is
        /// set.
        /// </summary>
        public ListaResolucionesClasificacion()
        {
            this.ResolucionesClasificacion = new List<ResolucionClasificacionViewLista>();
        }
    }
}
