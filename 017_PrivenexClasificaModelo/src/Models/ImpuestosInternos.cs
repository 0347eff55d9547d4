/*
 * Defines an internal tax with nominal and effective rates, a description of those rates, related
 * norms and covered positions, and checks a position code against its include and exclude prefix
 * rows. Unlike the sibling models it has no view method. Its two join methods build the
 * comma-separated text with a loop instead of string.Join.
 */
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;

namespace Privenex.Clasifica.Modelo.Models
{
    public class ImpuestosInternos
    {
        public int ID { get; set; }

        public string Descripcion { get; set; }
        /// <summary>
        /// Both rates here are double, while the rate fields in the other models use float.
        /// </summary>
        [Display(Name = "Tasa Nominal")]
        public double TasaNominal { get; set; }
        [Display(Name = "Tasa Efectiva")]
        public double TasaEfectiva { get; set; }

        public string DescripcionTasas { get; set; }

        /// <summary>
        /// Aca la idea es guardarse las normas
        /// </summary>
        public virtual ICollection<Norma> Normas { get; set; }

        public virtual ICollection<PosicionNCM> Posiciones { get; set; }

        public virtual ICollection<PosicionIncluirImpuestosInternos> PosicionesIncluidas { get; set; }
        public virtual ICollection<PosicionExcluirImpuestosInternos> PosicionesExcluidas { get; set; }

        [DataType(DataType.Html)]
        public string Texto { get; set; }


        /// <summary>
        /// All collections start empty, so coverage checks and joins work before anything is
        /// loaded.
        /// </summary>
        public ImpuestosInternos()
        {
            this.Normas = new List<Norma>();
            this.Posiciones = new List<PosicionNCM>();
            this.PosicionesIncluidas = new List<PosicionIncluirImpuestosInternos>();
            this.PosicionesExcluidas = new List<PosicionExcluirImpuestosInternos>();
        }


        /// <summary>
        /// Matching is by prefix, and a later exclusion match overrides any inclusion. Example:
        /// include 2203 and exclude 220300; 22030010 gives false and 22031000 gives true.
        /// </summary>
        public bool PosicionIncluida(string Posicion)
        {
            bool PosicionIncluida = false;
            foreach (PosicionIncluirImpuestosInternos P in this.PosicionesIncluidas)
            {
                if (Posicion.StartsWith(P.Posicion))
                {
                    PosicionIncluida = true;
                }

            }

            foreach (PosicionExcluirImpuestosInternos P in this.PosicionesExcluidas)
            {
                if (Posicion.StartsWith(P.Posicion))
                {
                    PosicionIncluida = false;
                }
            }

            return PosicionIncluida;
        }

        /// <summary>
        /// Starts from an empty string and appends each Posicion, adding a comma only when
        /// something is already there. Rows 2203 and 2208 build 2203 and then 2203,2208, and no
        /// rows give an empty string.
        /// </summary>
        public string PosicionesIncluidasSeparadasComa()
        {
            string PosicionSeparada = "";
            foreach (PosicionIncluirImpuestosInternos P in this.PosicionesIncluidas)
            {
                if (PosicionSeparada == "")
                {
                    PosicionSeparada = P.Posicion;
                }
                else
                {
                    PosicionSeparada = PosicionSeparada + "," + P.Posicion;
                }
            }
            return PosicionSeparada;

        }


        /// <summary>
        /// Same loop as the include version, applied to the exclude rows.
        /// </summary>
        public string PosicionesExcluidasSeparadasComa()
        {
            string PosicionSeparada = "";
            foreach (PosicionExcluirImpuestosInternos P in this.PosicionesExcluidas)
            {
                if (PosicionSeparada == "")
                {
                    PosicionSeparada = P.Posicion;
                }
                else
                {
                    PosicionSeparada = PosicionSeparada + "," + P.Posicion;
                }
            }
            return PosicionSeparada;

        }
    }
}
