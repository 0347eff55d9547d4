/*
 * Holds a reference value with the same shape and logic as ValorCriterioNCM, but with its own
 * include, exclude and country-group link types: a number with an optional unit, norma and date, a
 * historic flag, applicable NCM positions, position prefixes, and countries in numbered groups.
 * getView flattens it into a ValorCriterioReferenciaView, getNumerosGrupos lists the group
 * numbers, PosicionIncluida tests a code against the prefixes, and two helpers join the prefixes.
 * Each PaisesGrupo entry must have Grupo loaded, and Pais too for getView, or these methods throw.
 */
using Privenex.Clasifica.Modelo.ViewModels;
using System;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using System.Linq;

namespace Privenex.Clasifica.Modelo.Models
{
    public class ValorReferenciaNCM
    {
        public ValorReferenciaNCM()
        {
            // Empty lists let the methods below loop over a new instance's collections without
            // null checks.
            Posiciones = new List<PosicionNCM>();
            PosicionesIncluidas = new List<PosicionIncluirValorReferencia>();
            PosicionesExcluidas = new List<PosicionExcluirValorReferencia>();
            PaisesGrupo = new List<PaisGrupoValorReferencia>();
        }

        public int ID { get; set; }

        public float Valor { get; set; }

        public int? UnidadID { get; set; }
        public virtual UnidadMedida Unidad { get; set; }

        public virtual ICollection<PosicionNCM> Posiciones { get; set; }

        public int? NormaID { get; set; }
        public virtual Norma Norma { get; set; }
        [DataType(DataType.Date)]
        [DisplayFormat(DataFormatString = "{0:dd-MM-yyyy}", ApplyFormatInEditMode = true)]
        public DateTime? Fecha { get; set; }

        public string Descripcion { get; set; }

        public bool Historico { get; set; }

        public virtual ICollection<PosicionIncluirValorReferencia> PosicionesIncluidas { get; set; }

        public virtual ICollection<PosicionExcluirValorReferencia> PosicionesExcluidas { get; set; }

        public virtual ICollection<PaisGrupoValorReferencia> PaisesGrupo { get; set; }

        public ValorCriterioReferenciaView getView()
        {
            var Result = new ValorCriterioReferenciaView();
            Result.Descripcion = Descripcion;
            if (Fecha.HasValue)
            {
                // Parts are not zero-padded, so day 5 of month 3 gives "5/3/" followed by the
                // year; with no Fecha the view's date stays unset.
                Result.Fecha = Fecha.Value.Day + "/" + Fecha.Value.Month + "/" + Fecha.Value.Year;
            }
            Result.Historico = Historico;
            if (this.Norma != null)
            {
                Result.Norma = new ClaveValor() { ID = this.Norma.ID, Valor = this.Norma.Nombre };
            }
            foreach (var Pos in this.Posiciones)
            {
                // Each applicable position becomes an ID plus its position string in the view.
                Result.Posiciones.Add(new ClaveValor() { ID = Pos.ID, Valor = Pos.Posicion });
            }
            if (this.Unidad != null)
            {
                Result.Unidad = Unidad.Nombre;
            }
            Result.Valor = Valor;
            // Groups are built in first-seen order with a linear lookup per entry: (group 2, A),
            // (group 1, B), (group 2, C) give group 2 with A and C, then group 1 with B.
            foreach (var PG1 in this.PaisesGrupo)
            {
                var Grupo1 = Result.Grupos.Where(G => G.Numero == PG1.Grupo.Numero).FirstOrDefault();
                if (Grupo1 == null)
                {
                    var Grupo = new GrupoView();
                    Grupo.Numero = PG1.Grupo.Numero;
                    Grupo.Paises.Add(new ClaveValor() { ID = PG1.PaisID, Valor = PG1.Pais.Nombre });
                    Result.Grupos.Add(Grupo);
                }
                else
                {
                    Grupo1.Paises.Add(new ClaveValor() { ID = PG1.PaisID, Valor = PG1.Pais.Nombre });
                }
            }
            return Result;
        }

        public string getNumerosGrupos()
        {
            // First-seen order is kept and each number ends in a comma, so groups 2, 2, 1 give
            // "2,1,"; with no entries the result is an empty string.
            List<int> lista1 = PaisesGrupo.Select(PG => PG.Grupo.Numero).Distinct().ToList();
            String r = "";
            foreach (int n in lista1)
                r = r + n.ToString() + ",";
            return r;
        }

        public bool PosicionIncluida(String Posicion)
        {
            // Prefix matching uses culture-sensitive StartsWith, and an empty prefix matches any
            // code. For include "84" and exclude "8471", "8471.30" is false and "8450" is true; a
            // code that matches no include is false.
            bool estaIncluida = false;
            foreach (var PI in this.PosicionesIncluidas)
            {
                if (Posicion.StartsWith(PI.Posicion))
                {
                    estaIncluida = true;
                }
            }
            // Running exclusions last lets any matching exclude win over every matching include,
            // whatever the list order.
            foreach (var PE in this.PosicionesExcluidas)
            {
                if (Posicion.StartsWith(PE.Posicion))
                {
                    estaIncluida = false;
                }
            }
            return estaIncluida;
        }

        public String PosicionesIncluidasSeparadasComa()
        {
            // Prefixes "84" and "85" give "84,85", with no trailing comma, unlike
            // getNumerosGrupos.
            if (PosicionesIncluidas.Count() == 0) return "";
            return String.Join(",", PosicionesIncluidas.Select(m => m.Posicion).ToArray());
        }

        public String PosicionesExcluidasSeparadasComa()
        {
            // Same joining as the included list, applied to the exclusion prefixes.
            if (PosicionesExcluidas.Count() == 0) return "";
            return String.Join(",", PosicionesExcluidas.Select(m => m.Posicion).ToArray());
        }
    }
}
