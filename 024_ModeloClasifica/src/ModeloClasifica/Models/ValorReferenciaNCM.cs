/*
 * Mirrors ValorCriterioNCM member for member: a numeric reference value with unit, norm, date and
 * linked NCM positions, plus include and exclude prefix lists and country-group links of the
 * reference-value types. getView builds the same ValorCriterioReferenciaView shape, so criterion
 * and reference values display alike. PosicionIncluida applies the prefix lists to a position
 * code, and the other helpers produce comma-joined group numbers or prefixes.
 */
using ModeloClasifica.ViewModels;
using System;
using System.Collections.Generic;
using System.Linq;

namespace ModeloClasifica.Models
{
    public class ValorReferenciaNCM
    {
        public int ID { get; set; }
        public float Valor { get; set; }
        public int? UnidadID { get; set; }
        public virtual UnidadMedida Unidad { get; set; }
        public virtual ICollection<PosicionNCM> Posiciones { get; set; }
        public int? NormaID { get; set; }
        public virtual Norma Norma { get; set; }
        public DateTime? Fecha { get; set; }
        public string Descripcion { get; set; }
        public bool Historico { get; set; }

        public virtual ICollection<PosicionIncluirValorReferencia> PosicionesIncluidas { get; set; }
        public virtual ICollection<PosicionExcluirValorReferencia> PosicionesExcluidas { get; set; }
        public virtual ICollection<PaisGrupoValorReferencia> PaisesGrupo { get; set; }

        /// <summary>
        /// Empty collections at construction let getView and the prefix helpers iterate a fresh
        /// instance without further setup.
        /// </summary>
        public ValorReferenciaNCM()
        {
            this.Posiciones = new List<PosicionNCM>();
            this.PosicionesIncluidas = new List<PosicionIncluirValorReferencia>();
            this.PosicionesExcluidas = new List<PosicionExcluirValorReferencia>();
            this.PaisesGrupo = new List<PaisGrupoValorReferencia>();
        }

        public ValorCriterioReferenciaView getView()
        {
            ValorCriterioReferenciaView vista = new ValorCriterioReferenciaView();
            vista.Descripcion = this.Descripcion;
            // Written as day/month/year without zero padding; when Fecha is null the view's Fecha
            // is left untouched.
            if (Fecha != null)
                vista.Fecha = this.Fecha.Value.Day.ToString() + '/' + this.Fecha.Value.Month.ToString() + '/' + this.Fecha.Value.Year.ToString();
            vista.Historico = this.Historico;
            if (this.Norma != null)
                vista.Norma = new ClaveValor() { ID = this.Norma.ID, Valor = this.Norma.Nombre };
            foreach (PosicionNCM posicion in this.Posiciones)
            {
                ClaveValor posvista = new ClaveValor();
                posvista.ID = posicion.ID;
                posvista.Valor = posicion.Posicion;
                vista.Posiciones.Add(posvista);
            }
            if (this.Unidad != null)
                vista.Unidad = this.Unidad.Nombre;
            vista.Valor = this.Valor;
            // Countries are bucketed by group Numero in first-seen order: a new Numero creates a
            // GrupoView, a repeated one adds to the existing one. Groups 4, 4, 1 give group 4 with
            // two countries, then group 1. Grupo and Pais must be loaded on each entry.
            foreach (PaisGrupoValorReferencia PG in PaisesGrupo)
            {
                GrupoView GV = vista.Grupos.Where(G => G.Numero == PG.Grupo.Numero).FirstOrDefault();
                if (GV == null)
                {
                    GV = new GrupoView();
                    GV.Numero = PG.Grupo.Numero;
                    GV.Paises.Add(new ClaveValor() { ID = PG.PaisID, Valor = PG.Pais.Nombre });
                    vista.Grupos.Add(GV);
                }
                else
                {
                    GV.Paises.Add(new ClaveValor() { ID = PG.PaisID, Valor = PG.Pais.Nombre });
                }
            }
            return vista;
        }

        public string getNumerosGrupos()
        {
            // Each distinct number is followed by a comma, so groups 2, 5, 2 give "2,5,"; with no
            // groups the result is "".
            List<int> grupos = this.PaisesGrupo.Select(PG => PG.Grupo.Numero).Distinct().ToList();
            string numeros = "";
            foreach (int numero in grupos)
            {

                numeros += numero + ",";
            }
            return numeros;
        }


        /// <summary>
        /// Exclusions are checked after inclusions and override them: include 8528 and exclude
        /// 852872 make 85285900 included and 85287200 excluded. An empty include list excludes
        /// everything. Posicion must be non-null.
        /// </summary>
        public bool PosicionIncluida(string Posicion)
        {
            bool incluida = false;
            foreach (PosicionIncluirValorReferencia PI in this.PosicionesIncluidas)
            {
                if (Posicion.StartsWith(PI.Posicion))
                    incluida = true;
            }
            foreach (PosicionExcluirValorReferencia PE in this.PosicionesExcluidas)
            {
                if (Posicion.StartsWith(PE.Posicion))
                    incluida = false;
            }
            return incluida;
        }

        /// <summary>
        /// Include prefixes joined by commas in collection order, with no trailing comma; empty
        /// gives "".
        /// </summary>
        public string PosicionesIncluidasSeparadasComa()
        {
            if (PosicionesIncluidas.Count() == 0)
            {
                return "";
            }
            return string.Join(",", this.PosicionesIncluidas.Select(m => m.Posicion).ToArray());
        }

        /// <summary>
        /// Exclude prefixes joined the same way; empty gives "".
        /// </summary>
        public string PosicionesExcluidasSeparadasComa()
        {
            if (PosicionesExcluidas.Count() == 0)
            {
                return "";
            }
            return string.Join(",", this.PosicionesExcluidas.Select(m => m.Posicion).ToArray());
        }
    }
}
