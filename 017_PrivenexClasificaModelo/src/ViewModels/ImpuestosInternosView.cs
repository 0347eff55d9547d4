/*
 * Holds a Descripcion, double TasaEfectiva and TasaNominal values, their DescripcionTasas text,
 * related Normas and a Texto body.
 */
using System.Collections.Generic;

namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class ImpuestosInternosView
    {
        public int ID { get; set; }
        public string Descripcion { get; set; }
        public double TasaEfectiva { get; set; }
        public double TasaNominal { get; set; }
        public string DescripcionTasas { get; set; }
        public List<ClaveValor> Normas { get; set; }
        public string Texto { get; set; }
    
        /// <summary>
        /// Normas starts empty, while Texto stays null and both rates stay at 0 until they are set.
        /// </summary>
        public ImpuestosInternosView() {
            this.Normas = new List<ClaveValor>();
        }
    }
}
