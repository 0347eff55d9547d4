/*
 * Entity Framework entity that links an optional TipoArancel and Norma to PosicionNCM rows and to
 * two lists of position prefixes, one included and one excluded. PosicionIncluida tests a position
 * code against both lists. The two SeparadasComa methods turn each list into one comma-separated
 * string. The constructor creates every collection empty, so these methods can enumerate them on a
 * new instance.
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
    public class AntecedenteArancelarioNCM
    {
        public int ID { get; set; }
        /// <summary>
        /// Nullable keys let a record exist without a TipoArancel or a Norma.
        /// </summary>
        public int? TipoArancelID { get; set; }
        public virtual TipoArancel TipoArancel { get; set; }
        public int? NormaID { get; set; }
        public virtual Norma Norma { get; set; }
        public virtual ICollection<PosicionNCM> Posiciones { get; set; }
        public virtual ICollection<PosicionIncluirAntecedenteArancelario> PosicionesIncluidas { get; set; }
        public virtual ICollection<PosicionExcluirAntecedenteArancelario> PosicionesExcluidas { get; set; }

        public AntecedenteArancelarioNCM()
        {
            this.Posiciones = new List<PosicionNCM>();
            this.PosicionesIncluidas = new List<PosicionIncluirAntecedenteArancelario>();
            this.PosicionesExcluidas = new List<PosicionExcluirAntecedenteArancelario>();
        }

        /// <summary>
        /// Indica si el <paramref name="Posicion"/> se encuentra incluida en la lista de posiciones
        /// </summary>
        /// <param name="Posicion"></param>
        /// <returns></returns>
        public bool PosicionIncluida(string Posicion)
        {
            // The result starts false, so a code that matches no included prefix is not included.
            // An empty PosicionesIncluidas therefore makes every code not included.
            bool incluida = false;
            foreach (PosicionIncluirAntecedenteArancelario pi in this.PosicionesIncluidas)
            {
                // This is a prefix test with StartsWith. Posicion and each stored prefix must be
                // non-null, or the call throws.
                if (Posicion.StartsWith(pi.Posicion))
                    incluida = true;
            }

            // Exclusions run after inclusions and can only clear the flag, so a matching excluded
            // prefix wins whatever the list order. For example, with included "84" and excluded
            // "8471", the code "8471.30" gives false and "8473.10" gives true.
            foreach (PosicionExcluirAntecedenteArancelario pe in this.PosicionesExcluidas)
            {
                if (Posicion.StartsWith(pe.Posicion))
                    incluida = false;
            }

            return incluida;
        }

        public string PosicionesIncluidasSeparadasComa()
        {
            // An empty list yields "". Otherwise the prefixes are joined in enumeration order,
            // e.g. "84,85".
            if(!this.PosicionesIncluidas.Any())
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
