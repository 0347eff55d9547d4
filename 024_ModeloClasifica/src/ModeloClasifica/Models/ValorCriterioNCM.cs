/*
 * Holds a numeric criterion value with its unit, norm, date and linked NCM positions, plus prefix
 * lists of included and excluded positions and country-group links. getView flattens the entity
 * into a ValorCriterioReferenciaView, grouping countries by group number. PosicionIncluida tests a
 * position code against the prefix lists, and the remaining helpers render group numbers or
 * prefixes as comma-joined strings.
 */
using ModeloClasifica.ViewModels;
using System;
using System.Collections.Generic;
using System.Linq;

namespace ModeloClasifica.Models
{
    public class ValorCriterioNCM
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

        public virtual ICollection<PosicionIncluirValorCriterio> PosicionesIncluidas { get; set; }
        public virtual ICollection<PosicionExcluirValorCriterio> PosicionesExcluidas { get; set; }
        public virtual ICollection<PaisGrupoValorCriterio> PaisesGrupo { get; set; }

        /// <summary>
        /// Every collection starts empty, so a new instance can be passed straight to getView or
        /// PosicionIncluida before anything is added.
        /// </summary>
        public ValorCriterioNCM()
        {
            this.Posiciones = new List<PosicionNCM>();
            this.PosicionesIncluidas = new List<PosicionIncluirValorCriterio>();
            this.PosicionesExcluidas = new List<PosicionExcluirValorCriterio>();
            this.PaisesGrupo = new List<PaisGrupoValorCriterio>();
        }

        public ValorCriterioReferenciaView getView()
        {
            ValorCriterioReferenciaView vista = new ValorCriterioReferenciaView();
            vista.Descripcion = this.Descripcion;
            // Day/month/year with no zero padding, so single-digit days and months stay one digit;
            // a null Fecha leaves vista.Fecha unset.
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
            // The first entry with a given group Numero creates a GrupoView and later ones append
            // their country to it, so entries in groups 2, 1, 2 give group 2 with two countries,
            // then group 1. Each entry needs Grupo and Pais loaded.
            foreach (PaisGrupoValorCriterio PG in PaisesGrupo)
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
            // Distinct numbers keep first-seen order, so groups 3, 1, 3 give "3,1," with a
            // trailing comma; no groups give "".
            List<int> grupos = this.PaisesGrupo.Select(PG => PG.Grupo.Numero).Distinct().ToList();
            string numeros = "";
            foreach (int numero in grupos)
            {

                numeros += numero + ",";
            }
            return numeros;
        }


        /// <summary>
        /// Prefix match: included when some include prefix matches and no exclude prefix does,
        /// because exclusions run last. With include 8471 and exclude 847130, 847150 is included
        /// and 84713010 is not. Posicion must not be null.
        /// </summary>
        public bool PosicionIncluida(string Posicion)
        {
            bool incluida = false;
            foreach (PosicionIncluirValorCriterio PI in this.PosicionesIncluidas)
            {
                if (Posicion.StartsWith(PI.Posicion))
                    incluida = true;
            }
            foreach (PosicionExcluirValorCriterio PE in this.PosicionesExcluidas)
            {
                if (Posicion.StartsWith(PE.Posicion))
                    incluida = false;
            }
            return incluida;
        }

        /// <summary>
        /// Joins include prefixes in collection order, so 8471 and 8528 give "8471,8528" with no
        /// trailing comma; an empty list gives "".
        /// </summary>
        public string PosicionesIncluidasSeparadasComa()
        {
            if(PosicionesIncluidas.Count() == 0)
            {
                return "";
            }
            return string.Join(",", this.PosicionesIncluidas.Select(m => m.Posicion).ToArray());
        }

        /// <summary>
        /// Same join for the exclude prefixes; an empty list gives "".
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
