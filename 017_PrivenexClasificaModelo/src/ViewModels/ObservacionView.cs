/*
 * One observation with its Ambito, Rubro, Resumen and Texto, the norms attached to it, the
 * positions it lists, and exceptions that each carry their own positions.
 */
using System.Collections.Generic;

namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class ObservacionView
    {
        public int ID { get; set; }
        public string Nombre { get; set; }
        public string Ambito { get; set; }
        public string Rubro { get; set; }
        public string Resumen { get; set; }
        public string Texto { get; set; }
        public List<ClaveValor> Normas { get; set; }
        public List<PosicionNCMView> Posiciones { get; set; }
        public List<ExcepcionView> Excepciones { get; set; }

        /// <summary>
        /// All three lists start empty, so an observation can be built up step by step without null
        /// checks.
        /// </summary>
        public ObservacionView() {
            this.Normas = new List<ClaveValor>();
            this.Posiciones = new List<PosicionNCMView>();
            this.Excepciones = new List<ExcepcionView>();
        }
    }
}
