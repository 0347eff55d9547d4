/*
 * An exception Descripcion together with the PosicionNCMView entries it lists.
 */
using System.Collections.Generic;

namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class ExcepcionView
    {
        public int ID { get; set; }
        public string Descripcion { get; set; }
        public List<PosicionNCMView> Posiciones { get; set; }
        /// <summary>
        /// Posiciones is empty, not null, after construction.
        /// </summary>
        public ExcepcionView() {
            this.Posiciones = new List<PosicionNCMView>();
        }
    }
}
