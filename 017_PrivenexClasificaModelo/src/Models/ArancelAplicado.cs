/*
 * Records an applied tariff rate whose position is free-text code rather than a link to a position
 * row. It has an optional type, norm and observation exception, plus include and exclude prefix
 * rows like those of the other rule tables.
 */
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;

namespace Privenex.Clasifica.Modelo.Models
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

        [DataType(DataType.Html)]
        public string Texto { get; set; }


        public virtual ICollection<PosicionNCM> Posiciones { get; set; }

        public virtual ICollection<PosicionIncluirArancelAplicado> PosicionesIncluidas { get; set; }
        public virtual ICollection<PosicionExcluirArancelAplicado> PosicionesExcluidas { get; set; }


        /// <summary>
        /// Empty collections let a newly created instance be enumerated before anything is
        /// attached.
        /// </summary>
        public ArancelAplicado()
        {
            this.Posiciones = new List<PosicionNCM>();
            this.PosicionesIncluidas = new List<PosicionIncluirArancelAplicado>();
            this.PosicionesExcluidas = new List<PosicionExcluirArancelAplicado>();
        }

    }
}
