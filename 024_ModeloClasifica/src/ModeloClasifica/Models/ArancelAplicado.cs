/*
 * Records a tariff value linked to a type, a norm and an observation exception. Its position is
 * stored as plain text in Posicion rather than as a link, alongside collections of positions and
 * of include and exclude prefix entries. It has no logic beyond the constructor, which creates the
 * three collections empty so callers can add to them right away.
 */
using System.Collections.Generic;
using ModeloClasifica.ViewModels;

namespace ModeloClasifica.Models
{
    public class ArancelAplicado
    {
        public int ID { get; set; }
        public float Valor { get; set; }

        public int? TipoID { get; set; }
        public virtual TipoArancel Tipo { get; set; }

        public string Posicion { get; set; }

        public int? NormaID { get; set; }
        public virtual Norma Norma { get; set; }

        public int? ExcepcionObservacionID { get; set; }
        public virtual ExcepcionObservacion ExcepcionObservacion { get; set; }

        public string Texto { get; set; }

        public virtual ICollection<PosicionNCM> Posiciones { get; set; }
        public virtual ICollection<PosicionIncluirArancelAplicado> PosicionesIncluidas { get; set; }
        public virtual ICollection<PosicionExcluirArancelAplicado> PosicionesExcluidas { get; set; }

        public ArancelAplicado()
        {
            Posiciones = new List<PosicionNCM>();
            PosicionesIncluidas = new List<PosicionIncluirArancelAplicado>();
            PosicionesExcluidas = new List<PosicionExcluirArancelAplicado>();
        }

    }

}
