/*
 * Describes an antidumping measure: the duty text, its state, an optional expiry, the source
 * country, related norms, and the positions it covers through direct links and include and exclude
 * prefix rows. PosicionIncluida decides whether one position code is covered by those rows. ToView
 * exposes only the descriptive fields, and the two join methods flatten the rule rows into
 * comma-separated text.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using Privenex.Clasifica.Modelo.ViewModels;

namespace Privenex.Clasifica.Modelo.Models
{
    public class DumpingNCM
    {
        public int ID { get; set; }

        /// <summary>
        /// Desde que pais estamos tomando los datos
        /// </summary>
        public int? PaisOrigenID { get; set; }
        /// <summary>
        /// Desde que pais estamos tomando los datos
        /// </summary>
        public virtual Pais PaisOrigen { get; set; }

        /// <summary>
        /// Este va mas por Estado del Dumping
        /// </summary>
        public string DerechoAntidumping { get; set; }

        [DataType(DataType.Html)]
        public string Texto { get; set; }

        public string Estado { get; set; }


        /// <summary>
        /// Nullable, so a measure can have no expiry; ToView passes the null through unchanged.
        /// </summary>
        public DateTime? Vencimiento { get; set; }

        /// <summary>
        /// Aca la idea es guardarse las normas
        /// </summary>
        public virtual ICollection<Norma> Normas { get; set; }

        public virtual ICollection<PosicionNCM> Posiciones { get; set; }


        public virtual ICollection<PosicionIncluirDumpingNCM> PosicionesIncluidas { get; set; }
        public virtual ICollection<PosicionExcluirDumpingNCM> PosicionesExcluidas { get; set; }


        /// <summary>
        /// Initialising all four collections lets PosicionIncluida and the join methods run on an
        /// instance that has nothing attached yet.
        /// </summary>
        public DumpingNCM()
        {
            this.Normas = new List<Norma>();
            this.Posiciones = new List<PosicionNCM>();
            this.PosicionesIncluidas = new List<PosicionIncluirDumpingNCM>();
            this.PosicionesExcluidas = new List<PosicionExcluirDumpingNCM>();

            
        }

        /// <summary>
        /// Copies only the duty, state, expiry and text; the country, the norms and the positions
        /// stay out of the view.
        /// </summary>
        public DumpingNCMView ToView()
        {
            DumpingNCMView resultado = new DumpingNCMView
            {
                DerechoAntidumping = this.DerechoAntidumping,
                Estado = this.Estado,
                Vencimiento = this.Vencimiento,
                Texto = this.Texto
            };

            return resultado;
        }

        /// <summary>
        /// An exclusion prefix beats any inclusion prefix because it is checked last, and a code
        /// that matches no include row is false. Example: include 7208 and exclude 720851; 72085100
        /// gives false and 72083900 gives true.
        /// </summary>
        public bool PosicionIncluida(string Posicion)
        {
            bool PosicionIncluida = false;
            foreach (PosicionIncluirDumpingNCM P in this.PosicionesIncluidas)
            {
                if (Posicion.StartsWith(P.Posicion))
                {
                    PosicionIncluida = true;
                }

            }

            foreach (PosicionExcluirDumpingNCM P in this.PosicionesExcluidas)
            {
                if (Posicion.StartsWith(P.Posicion))
                {
                    PosicionIncluida = false;
                }
            }

            return PosicionIncluida;
        }

        /// <summary>
        /// Reads the collection's Count directly and returns an empty string for no rows; otherwise
        /// it joins the Posicion values with commas, e.g. rows 7208 and 7210 give 7208,7210.
        /// </summary>
        public string PosicionesIncluidasSeparadasComa()
        {
            if (this.PosicionesIncluidas.Count == 0)
            {
                return "";
            }

            return string.Join(",", System.Linq.Enumerable.ToArray(System.Linq.Enumerable.Select(this.PosicionesIncluidas, m => m.Posicion)));

        }


        public string PosicionesExcluidasSeparadasComa()
        {
            if (this.PosicionesExcluidas.Count == 0)
            {
                return "";
            }

            return string.Join(",", System.Linq.Enumerable.ToArray(System.Linq.Enumerable.Select(this.PosicionesExcluidas, m => m.Posicion)));

        }

    }
}
