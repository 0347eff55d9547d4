/*
 * Ties one norm to its list of country groups and renders those group numbers as a single string.
 */
using System;
using System.Collections.Generic;

namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class GrupoPaisNormaView
    {
        public ClaveValor Norma { get; set; }
        public List<GrupoView> Grupos { get; set; }

        public GrupoPaisNormaView() {
            this.Grupos = new List<GrupoView>();
        }

        /// <summary>
        /// Joins each group as "Grupo N" with a bare comma between them; for example, numbers 1 and
        /// 3 give "Grupo 1,Grupo 3", and an empty list gives "".
        /// </summary>
        public String getGrupos() {
            String Grupos = "";
            foreach (GrupoView g in this.Grupos) {
                if (Grupos == "")
                {
                    Grupos = "Grupo " + g.Numero;
                }
                else {
                    Grupos = Grupos + ",Grupo " + g.Numero;
                }
            }
            return Grupos;
        }
    }
}
