/*
 * Represents an exception to an observation and belongs to exactly one ObservacionNCM through the
 * required ObservacionID. It lists the positions and include/exclude prefix entries it concerns,
 * plus the tariffs applied under it. ToExcepcionView builds the view that
 * ObservacionNCM.ToObservacionView adds for each exception, converting every linked position. The
 * SeparadasComa methods print the prefix lists as comma-joined text.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using ModeloClasifica.Models;
using ModeloClasifica.ViewModels;

namespace ModeloClasifica.Models
{
    public class ExcepcionObservacion
    {
        public int ID { get; set; }
        public string Descripcion { get; set; }

        public int ObservacionID { get; set; }
        public virtual ObservacionNCM Observacion { get; set; }

        public virtual ICollection<PosicionNCM> Posiciones { get; set; }
        public virtual ICollection<PosicionIncluirExcepcionObservacion> PosicionesIncluidas { get; set; }
        public virtual ICollection<PosicionExcluirExcepcionObservacion> PosicionesExcluidas { get; set; }
        public virtual ICollection<ArancelAplicado> ArancelesAplicados { get; set; }
        
        public ExcepcionObservacion()
        {
            Posiciones = new List<PosicionNCM>();
            PosicionesIncluidas = new List<PosicionIncluirExcepcionObservacion>();
            PosicionesExcluidas = new List<PosicionExcluirExcepcionObservacion>();
            ArancelesAplicados = new List<ArancelAplicado>();
      
        }

        /// <summary>
        /// Only ID, Descripcion and Posiciones reach the view; the prefix lists and
        /// ArancelesAplicados are left out. Positions are added in the collection's enumeration
        /// order.
        /// </summary>
        public ExcepcionView ToExcepcionView()
        {
            ExcepcionView V = new ExcepcionView();
            V.ID = ID;
            V.Descripcion = Descripcion;
            foreach (PosicionNCM P in Posiciones)
            {
                V.Posiciones.Add(P.ToPosicionView());
            }          

            return V;
        }

        /// <summary>
        /// Returns "" when there are no entries; otherwise joins the codes, for example
        /// "0201,0202".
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
