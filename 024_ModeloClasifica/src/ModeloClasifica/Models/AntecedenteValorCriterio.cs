/*
 * Describes a rule that applies to tariff positions chosen by code prefixes: PosicionesIncluidas
 * lists prefixes that bring a position in, and PosicionesExcluidas lists prefixes that take it
 * back out. PosicionIncluida tests a single position code against both lists. The two
 * SeparadasComa methods flatten each list into one comma-joined string. The constructor creates
 * empty collections so these methods work on a new object.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using ModeloClasifica.Models;

namespace ModeloClasifica.Models
{
    public class AntecedenteValorCriterio
    {
        public int ID { get; set; }
        public int NormaID { get; set; }
        public virtual Norma Norma { get; set; }

        public virtual ICollection<PosicionNCM> Posiciones { get; set; }
        public string PosicionesIncluir { get; set; }
        public string PosicionesExcluir { get; set; }

        public virtual ICollection<PosicionIncluirAntecedenteValorCriterio> PosicionesIncluidas { get; set; }
        public virtual ICollection<PosicionExcluirAntecedenteValorCriterio> PosicionesExcluidas { get; set; }
        

        public AntecedenteValorCriterio() {
            Posiciones = new List<PosicionNCM>();
            PosicionesIncluidas = new List<PosicionIncluirAntecedenteValorCriterio>();
            PosicionesExcluidas = new List<PosicionExcluirAntecedenteValorCriterio>();
        }

        /// <summary>
        /// Both lists are scanned in full, and a match in the exclusion list overrides any
        /// inclusion, so entry order does not matter. With "8471" included and "847130" excluded,
        /// "84713012" returns false and "84714100" returns true. A null Posicion throws.
        /// </summary>
        public bool PosicionIncluida(string Posicion)
        {
            bool Incluida = false;

            foreach (PosicionIncluirAntecedenteValorCriterio NCMIncluir in PosicionesIncluidas)
            {
                if (Posicion.StartsWith(NCMIncluir.Posicion))
                {
                    Incluida = true;
                }
            }

            foreach (PosicionExcluirAntecedenteValorCriterio NCMExcluir in PosicionesExcluidas)
            {
                if (Posicion.StartsWith(NCMExcluir.Posicion))
                {
                    Incluida = false;
                }
            }

            return Incluida;
        }


        public string PosicionesIncluidasSeparadasComa()
        {
            if (PosicionesIncluidas.Count() == 0)
            {
                return "";
            }

            return string.Join(",", PosicionesIncluidas.Select(m => m.Posicion).ToArray());
        }

        public string PosicionesExcluidasSeparadasComa()
        {
            if (PosicionesExcluidas.Count() == 0)
            {
                return "";
            }

            return string.Join(",", PosicionesExcluidas.Select(m => m.Posicion).ToArray());
        }
         
    }
}
