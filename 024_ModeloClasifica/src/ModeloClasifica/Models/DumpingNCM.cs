/*
 * Describes an anti-dumping measure: the duty text, its state and optional expiry, an optional
 * origin country, the norms behind it and the positions it covers. Coverage is expressed by
 * include and exclude code prefixes; PosicionIncluida evaluates them for a single code and the
 * SeparadasComa methods print them as comma-joined text. ToView copies four display fields into
 * DumpingNCMView. The constructor creates every collection empty.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using ModeloClasifica.Models;
using ModeloClasifica.ViewModels;

namespace ModeloClasifica.Models
{
    public class DumpingNCM
    {
        public int ID { get; set; }

        public int? PaisOrigenID { get; set; }
        public virtual Pais PaisOrigen { get; set; }

        public string DerechoAntidumping { get; set; }
        public string Texto { get; set; }
        public string Estado { get; set; }
        /// <summary>
        /// Nullable, so a measure may have no expiry date; ToView passes the null through
        /// unchanged.
        /// </summary>
        public DateTime? Vencimiento { get; set; }
      
        public virtual ICollection<Norma> Normas { get; set; }
        public virtual ICollection<PosicionNCM> Posiciones { get; set; }
        public virtual ICollection<PosicionIncluirDumpingNCM> PosicionesIncluidas{ get; set; }
        public virtual ICollection<PosicionExcluirDumpingNCM> PosicionesExcluidas { get; set; }

        public DumpingNCM()
        {
            Normas = new List<Norma>();
            Posiciones = new List<PosicionNCM>();
            PosicionesIncluidas = new List<PosicionIncluirDumpingNCM>();
            PosicionesExcluidas = new List<PosicionExcluirDumpingNCM>();
        }

        /// <summary>
        /// Only the duty, state, expiry and text reach the view; the origin country, norms and
        /// positions are not carried over.
        /// </summary>
        public DumpingNCMView ToView() {
            return new DumpingNCMView()
            {
                DerechoAntidumping = this.DerechoAntidumping,
                Estado = this.Estado,
                Vencimiento = this.Vencimiento,
                Texto = this.Texto
            };
        }

        /// <summary>
        /// A code is in when it starts with some included prefix and with no excluded prefix.
        /// Exclusions are applied after all inclusions, so one excluded match decides the result.
        /// Example: with "7318" included and "731815" excluded, "73182100" gives true and
        /// "73181500" gives false.
        /// </summary>
        public bool PosicionIncluida(string Posicion)
        {
            bool Incluida = false;

            foreach (PosicionIncluirDumpingNCM NCMIncluir in PosicionesIncluidas)
            {
                if (Posicion.StartsWith(NCMIncluir.Posicion))
                {
                    Incluida = true;
                }
            }

            foreach (PosicionExcluirDumpingNCM NCMExcluir in PosicionesExcluidas)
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
