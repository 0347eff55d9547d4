/*
 * Holds a set of NCM positions tied to one norm, kept both as direct position links and as include
 * and exclude prefix rows. PosicionIncluida checks a position code against those rows, with
 * exclusions overriding inclusions. The two SeparadasComa methods turn each list of rows back into
 * comma-separated text.
 */
using System.Collections.Generic;
using System.Linq;

namespace Privenex.Clasifica.Modelo.Models
{
    /// <summary>
    /// Esta tabla no existe realmente pero la uso para modelar las que referencian 
    /// al antecedente como primaria y foranea
    /// 
    /// Tabla Maestro
    /// </summary>
    public class AntecedenteValorReferencia
    {
        public int ID { get; set; }

        /// <summary>
        /// Non-nullable, so every instance must reference a norm.
        /// </summary>
        public int NormaID { get; set; }
        public virtual Norma Norma { get; set; }

        //Aca esta todo para las posiciones
        public virtual ICollection<PosicionNCM> Posiciones { get; set; }
        /// <summary>
        /// These strings sit next to the rule collections below; PosicionIncluida and the join
        /// methods read only the collections, not these strings.
        /// </summary>
        public string PosicionesIncluir { get; set; }
        public string PosicionesExcluir { get; set; }

        public virtual ICollection<PosicionIncluirAntecedenteValorReferencia> PosicionesIncluidas { get; set; }
        public virtual ICollection<PosicionExcluirAntecedenteValorReferencia> PosicionesExcluidas { get; set; }

        /// <summary>
        /// Starting every collection empty lets the methods below enumerate a new instance without
        /// null checks.
        /// </summary>
        public AntecedenteValorReferencia()
        {
            this.Posiciones = new List<PosicionNCM>();
            this.PosicionesIncluidas = new List<PosicionIncluirAntecedenteValorReferencia>();
            this.PosicionesExcluidas = new List<PosicionExcluirAntecedenteValorReferencia>();
        }



        /// <summary>
        /// A code is included if any include row is a prefix of it, unless some exclude row is also
        /// a prefix; the exclusion loop runs last and neither loop stops early. Example: include
        /// 8471 and exclude 847130; 84713010 turns true and then false, while 84714100 stays true.
        /// Posicion must not be null.
        /// </summary>
        public bool PosicionIncluida(string Posicion)
        {
            bool PosicionIncluida = false;
            foreach (PosicionIncluirAntecedenteValorReferencia P in this.PosicionesIncluidas)
            {
                if (Posicion.StartsWith(P.Posicion))
                {
                    PosicionIncluida = true;
                }

            }

            foreach (PosicionExcluirAntecedenteValorReferencia P in this.PosicionesExcluidas)
            {
                if (Posicion.StartsWith(P.Posicion))
                {
                    PosicionIncluida = false;
                }
            }

            return PosicionIncluida;
        }

        /// <summary>
        /// Returns an empty string when there are no include rows; otherwise it returns their
        /// Posicion values joined with commas in collection order, e.g. 8471,8473.
        /// </summary>
        public string PosicionesIncluidasSeparadasComa()
        {
            if (this.PosicionesIncluidas.ToArray().Count() == 0)
            {
                return "";
            }

            return string.Join(",", this.PosicionesIncluidas.ToArray().Select(m => m.Posicion).ToArray());

        }


        public string PosicionesExcluidasSeparadasComa()
        {
            if (this.PosicionesExcluidas.ToArray().Count() == 0)
            {
                return "";
            }

            return string.Join(",", this.PosicionesExcluidas.ToArray().Select(m => m.Posicion).ToArray());

        }

    }
}
