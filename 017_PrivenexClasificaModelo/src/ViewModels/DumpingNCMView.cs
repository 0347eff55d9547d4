/*
 * One DumpingNCM entry with its Pais, the DerechoAntidumping text, Estado, an optional
 * Vencimiento, related Normas and an HTML Texto.
 */
using System;
using System.Collections.Generic;

namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class DumpingNCMView
    {
        /// <summary>
        /// Pais starts as an empty ClaveValor and Normas as an empty list, so neither is null after
        /// construction.
        /// </summary>
        public DumpingNCMView() {
            Normas = new List<ClaveValor>();
            Pais = new ClaveValor();
        }
        public int ID { get; set; }
        public ClaveValor Pais { get; set; }
        public String DerechoAntidumping { get; set; }
        public string Estado { get; set; }
        public DateTime? Vencimiento { get; set; }
        public List<ClaveValor> Normas { get; set; }
        /// <summary>
        /// Uses the DataAnnotations DataType attribute to mark Texto as HTML.
        /// </summary>
        [System.ComponentModel.DataAnnotations.DataType(System.ComponentModel.DataAnnotations.DataType.Html)]
        public string Texto { get; set; }
    }
}
