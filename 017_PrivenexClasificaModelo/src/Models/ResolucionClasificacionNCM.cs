/*
 * Classification resolution linked to a Norma and to the positions it applies to, with include and
 * exclude prefix lists. PosicionIncluida decides whether a position code falls under the
 * resolution, ToView gives a small display projection, and the two SeparadasComa methods render
 * the prefix lists as text. The constructor sets the collections to empty lists so these methods
 * work on a new instance.
 */
using Privenex.Clasifica.Modelo.ViewModels;
using System;
using System.Collections.Generic;
using System.Linq;

namespace Privenex.Clasifica.Modelo.Models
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
        /// Only Texto and the norm's ID and name are copied; the norm stays unset when Norma is
        /// null.
        /// </summary>
        public ResolucionClasificacionView ToView()
        {
            ResolucionClasificacionView R = new ResolucionClasificacionView();
            R.Texto = Texto;
            if (Norma != null)
            {
                R.Norma = new ClaveValor {ID = Norma.ID, Valor = Norma.Nombre};
            }
            return R;
        }        

        /// <summary>
        /// Prefix test where exclusions win because they are checked after inclusions. With
        /// included "8471" and excluded "8471.30", "8471.30.12" is first included then excluded and
        /// gives false, while "8471.50" gives true. With no inclusion prefixes the result is always
        /// false.
        /// </summary>
        public bool PosicionIncluida(string Posicion)
        {
            bool Incluida=false;
            foreach(PosicionIncluirResolucionClasificacion I in PosicionesIncluidas)
            {                
                if (Posicion.StartsWith(I.Posicion))
                {
                    Incluida = true;
                }                
            }
            foreach(PosicionExcluirResolucionClasificacion E in PosicionesExcluidas)
            {                
                if (Posicion.StartsWith(E.Posicion))
                {
                    Incluida = false;
                }
            }
            return Incluida;
        }

        /// <summary>
        /// Joins prefixes with commas and no spaces, for example "8471,8473"; an empty list gives
        /// an empty string.
        /// </summary>
        public string PosicionesIncluidasSeparadasComa()
        {
            if(PosicionesIncluidas.Count()==0)
            {
                return "";
            }
            return string.Join(",", PosicionesIncluidas.Select(m => m.Posicion).ToArray());
        }

        /// <summary>
        /// Same as the inclusion list, for exclusion prefixes.
        /// </summary>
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
