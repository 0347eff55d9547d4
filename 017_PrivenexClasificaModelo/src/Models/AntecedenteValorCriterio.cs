/*
 * Entity Framework entity that ties a required Norma to PosicionNCM rows and to two lists of
 * position prefixes. PosicionIncluida tests a code against the included and excluded lists. The
 * SeparadasComa methods join each list into one comma-separated string. The constructor starts all
 * three collections empty, so the methods work on a new instance before anything loads.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data.Entity;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using Privenex.Clasifica.Modelo.Models.Intelligence.Modificaciones;

namespace Privenex.Clasifica.Modelo.Models
{
    public class AntecedenteValorCriterio
    {
        public int ID { get; set; }
        public int NormaID { get; set; }
        public virtual Norma Norma { get; set; }
        public virtual ICollection<PosicionNCM> Posiciones { get; set; }
        /// <summary>
        /// PosicionIncluida and the SeparadasComa methods read only the two collections below,
        /// never these plain strings.
        /// </summary>
        public string PosicionesIncluir { get; set; }
        public string PosicionesExcluir { get; set; }
        public virtual ICollection<PosicionIncluirAntecedenteValorCriterio> PosicionesIncluidas { get; set; }
        public virtual ICollection<PosicionExcluirAntecedenteValorCriterio> PosicionesExcluidas { get; set; }

        public AntecedenteValorCriterio()
        {
            this.Posiciones = new List<PosicionNCM>();
            this.PosicionesIncluidas = new List<PosicionIncluirAntecedenteValorCriterio>();
            this.PosicionesExcluidas = new List<PosicionExcluirAntecedenteValorCriterio>();
        }

        /// <summary>
        /// Indica si el <paramref name="Posicion"/> se encuentra incluida en la lista de posiciones
        /// </summary>
        /// <param name="Posicion"></param>
        /// <returns></returns>
        public bool PosicionIncluida(string Posicion)
        {
            // The result starts false, so an empty inclusion list, or a code that matches no
            // inclusion, returns false.
            bool incluida = false;
            foreach (PosicionIncluirAntecedenteValorCriterio pi in this.PosicionesIncluidas)
            {
                // StartsWith needs both Posicion and the stored prefix to be non-null, or it
                // throws.
                if (Posicion.StartsWith(pi.Posicion))
                    incluida = true;
            }

            // Exclusions are checked last and only reset the flag, so any match here overrides an
            // inclusion. For example, with included "02" and excluded "0201", the code "0201.10"
            // gives false and "0202.10" gives true.
            foreach (PosicionExcluirAntecedenteValorCriterio pe in this.PosicionesExcluidas)
            {
                if (Posicion.StartsWith(pe.Posicion))
                    incluida = false;
            }

            return incluida;
        }

        public string PosicionesIncluidasSeparadasComa()
        {
            // Returns "" when empty. Otherwise it returns the prefixes in enumeration order, such
            // as "02,03".
            if (!this.PosicionesIncluidas.Any())
                return "";

            return String.Join(",", this.PosicionesIncluidas.Select(m => m.Posicion).ToArray());
        }

        public string PosicionesExcluidasSeparadasComa()
        {
            if (!this.PosicionesExcluidas.Any())
                return "";

            return String.Join(",", this.PosicionesExcluidas.Select(m => m.Posicion).ToArray());
        }
    }
}
