/*
 * Pairs a ValorCriterioNCM with a list of GrupoPaises. Neither is created here, so both start
 * null.
 */
using System.Collections.Generic;
using ModeloClasifica.Models;

namespace ModeloClasifica.ViewModels
{
    public class ValorCriterioView
    {
        public ValorCriterioNCM ValorCriterio { get; set; }
        public List<GrupoPaises> Grupos { get; set; }
    }
}
