/*
 * Holds a classification resolution tied to a norm and decides whether a position code falls under
 * it. The constructor starts all three collections empty, so PosicionIncluida and the comma-joined
 * helpers can loop over them without null checks, unless a caller later assigns null. Inclusion
 * works by prefix: any included prefix sets the answer to true, then any excluded prefix turns it
 * back to false, so exclusions win whatever their order.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace ModeloClasifica.Models
{
    public class ResolucionClasificacionNCM
    {
        public int ID { get; set; }

        public int NormaID { get; set; }

        public virtual Norma Norma { get; set; }

        public virtual ICollection<PosicionNCM> Posiciones { get; set; }

        public DateTime? Fecha { get; set; }

        public string Version { get; set; }

        public string Texto { get; set; }

        public string Equivalencia2002 { get; set; }

        public string CriterioClasificacion { get; set; }

        public string PosicionesIncluir { get; set; }

        public string PosicionesExcluir { get; set; }

        public virtual ICollection<PosicionIncluirResolucionClasificacion> PosicionesIncluidas { get; set; }

        public virtual ICollection<PosicionExcluirResolucionClasificacion> PosicionesExcluidas { get; set; }

        public ResolucionClasificacionNCM()
        {
            Posiciones = new List<PosicionNCM>();
            PosicionesIncluidas = new List<PosicionIncluirResolucionClasificacion>();
            PosicionesExcluidas = new List<PosicionExcluirResolucionClasificacion>();
        }

        /// <summary>
        /// Example: with included "8471" and excluded "847130", "84713012" gives false and
        /// "84714100" gives true; a code matching no included prefix stays false. An empty prefix
        /// matches every code, and a null Posicion throws as soon as any entry is checked.
        /// </summary>
        public bool PosicionIncluida(string Posicion)
        {
            bool Incluida = false;
            foreach (PosicionIncluirResolucionClasificacion posincl in PosicionesIncluidas)
            {
                if (Posicion.StartsWith(posincl.Posicion))
                {
                    Incluida = true;
                }
            }
            foreach (PosicionExcluirResolucionClasificacion posexcl in PosicionesExcluidas)
            {
                if (Posicion.StartsWith(posexcl.Posicion))
                {
                    Incluida = false;
                }
            }
            return Incluida;
        }

        /// <summary>
        /// Empty collections give an empty string; otherwise the prefixes are joined in collection
        /// order, for example "8471,8473".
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
