/*
 * Models an exception to one observation, with an HTML description, the positions it names,
 * include and exclude prefix rows, and its applied tariffs. ToExcepcionView expands every linked
 * position into a position view. ObservacionNCM.ToObservacionView calls it for each of its
 * exceptions.
 */
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using Privenex.Clasifica.Modelo.ViewModels;
using System.Linq;

namespace Privenex.Clasifica.Modelo.Models
{
    /// <summary>
    /// Tabla Maestro: Las posiciones de esta tabla estan ligadas a las posiciones de la NcmHuesos
    /// </summary>
    public class ExcepcionObservacion
    {
        public int ID { get; set; }

        [DataType(DataType.Html)]
        public string Descripcion { get; set; }

        /// <summary>
        /// Required link: every exception belongs to one observation.
        /// </summary>
        public int ObservacionID { get; set; }
        public virtual ObservacionNCM Observacion { get; set; }

        /// <summary>
        /// Aca obligamos a las posiciones a ser de nuestra tabla
        /// </summary>
        public virtual ICollection<PosicionNCM> Posiciones { get; set; }

        public virtual ICollection<PosicionIncluirExcepcionObservacion> PosicionesIncluidas { get; set; }
        public virtual ICollection<PosicionExcluirExcepcionObservacion> PosicionesExcluidas { get; set; }
        //Aca va la tabla articular con los aranceles aplicados
        public virtual ICollection<ArancelAplicado> ArancelesAplicados { get; set; }



        /// <summary>
        /// Empty collections keep ToExcepcionView and the join methods working on a new,
        /// unpopulated instance.
        /// </summary>
        public ExcepcionObservacion()
        {
            this.Posiciones = new List<PosicionNCM>();

            this.PosicionesIncluidas = new List<PosicionIncluirExcepcionObservacion>();
            this.PosicionesExcluidas = new List<PosicionExcluirExcepcionObservacion>();

            this.ArancelesAplicados = new List<ArancelAplicado>();
        }

        /// <summary>
        /// Copies the ID and the description, then adds one view per linked PosicionNCM built with
        /// ToPosicionView(true, true), in the same order as Posiciones.
        /// </summary>
        public ExcepcionView ToExcepcionView()
        {
            ExcepcionView Excepcion = new ExcepcionView();


            Excepcion.ID = this.ID;
            Excepcion.Descripcion = this.Descripcion;

            foreach (PosicionNCM Posicion in this.Posiciones)
            {
                Excepcion.Posiciones.Add(Posicion.ToPosicionView(true, true));
            }



            return Excepcion;
        }

        /// <summary>
        /// Returns an empty string when there are no include rows; otherwise, for example, rows
        /// 0201 and 0202 give 0201,0202.
        /// </summary>
        public string PosicionesIncluidasSeparadasComa()
        {
            if (this.PosicionesIncluidas.ToArray().Count() == 0)
            {
                return "";
            }

            return string.Join(",", this.PosicionesIncluidas.ToArray().Select(m => m.Posicion).ToArray());

        }


        public string PosicionesExcluidasSeparadasComa()
        {
            if (this.PosicionesExcluidas.ToArray().Count() == 0)
            {
                return "";
            }

            return string.Join(",", this.PosicionesExcluidas.ToArray().Select(m => m.Posicion).ToArray());

        }
    }
}
