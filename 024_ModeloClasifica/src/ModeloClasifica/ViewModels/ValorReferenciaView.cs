/*
 * Pairs a ValorReferenciaNCM with a list of GrupoPaises; both stay null until assigned.
 */
using System.Collections.Generic;
using ModeloClasifica.Models;

namespace ModeloClasifica.ViewModels
{
    public class ValorReferenciaView
    {
        public ValorReferenciaNCM ValorReferencia { get; set; }
        public List<GrupoPaises> Grupos { get; set; }
    }
}
