/*
 * Holds a set of tariff positions for a norm (NormaID/Norma), selected by code prefixes:
 * PosicionesIncluidas adds positions by prefix and PosicionesExcluidas removes them.
 * PosicionIncluida tests one code against both lists. The two SeparadasComa methods render each
 * list as comma-joined text, such as "8471,8473". The constructor creates all three collections
 * empty so a new instance can be queried without null checks.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using ModeloClasifica.Models;

namespace ModeloClasifica.Models
{
    public class AntecedenteValorReferencia
    {
        public int ID { get; set; }
        public int NormaID { get; set; }
        public virtual Norma Norma { get; set; }

        public virtual ICollection<PosicionNCM> Posiciones { get; set; }
        public string PosicionesIncluir { get; set; }
        public string PosicionesExcluir { get; set; }

        public virtual ICollection<PosicionIncluirAntecedenteValorReferencia> PosicionesIncluidas { get; set; }
        public virtual ICollection<PosicionExcluirAntecedenteValorReferencia> PosicionesExcluidas { get; set; }
        

        public AntecedenteValorReferencia()
        {
            Posiciones = new List<PosicionNCM>();
            PosicionesIncluidas = new List<PosicionIncluirAntecedenteValorReferencia>();
            PosicionesExcluidas = new List<PosicionExcluirAntecedenteValorReferencia>();
        }

        /// <summary>
        /// Inclusion is checked first and exclusion second, with no early exit. A code that matches
        /// any excluded prefix returns false even when it also matches an inclusion, and a code
        /// that matches no included prefix is false.
        /// </summary>
        public bool PosicionIncluida(string Posicion)
        {
            bool Incluida = false;

            foreach (PosicionIncluirAntecedenteValorReferencia NCMIncluir in PosicionesIncluidas)
            {
                if (Posicion.StartsWith(NCMIncluir.Posicion))
                {
                    Incluida = true;
                }
            }

            foreach (PosicionExcluirAntecedenteValorReferencia NCMExcluir in PosicionesExcluidas)
            {
                if (Posicion.StartsWith(NCMExcluir.Posicion))
                {
                    Incluida = false;
                }
            }

            return Incluida;
        }


        /// <summary>
        /// An empty collection returns "" directly; otherwise codes are joined in the collection's
        /// enumeration order, with commas and no spaces.
        /// </summary>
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
