/*
 * Models an observation that applies to positions within an Ambito, with an optional Rubro, a
 * summary, full HTML text, related norms, exceptions, linked positions, and include and exclude
 * prefix rows. ToObservacionView builds the display view, pulling in each exception through
 * ExcepcionObservacion.ToExcepcionView and each norm as a key-value pair. PosicionIncluida and the
 * join methods work on the prefix rows. None of these methods read the PosicionesIncluir and
 * PosicionesExcluir strings at the end.
 */
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using Privenex.Clasifica.Modelo.ViewModels;
using System.Linq;

namespace Privenex.Clasifica.Modelo.Models
{
    /// <summary>
    /// Esto pasa de ser exclusivamente de las NCMs y lo abro para todas las normativas
    /// </summary>
    public class ObservacionNCM
    {
        public int ID { get; set; }

        public string Nombre { get; set; }

        /// <summary>
        /// AmbitoID is required while RubroObservacionID below is nullable, so only the rubro can
        /// be absent.
        /// </summary>
        public int AmbitoID { get; set; }
        public virtual Ambito Ambito { get; set; }


        public int? RubroObservacionID { get; set; }
        public virtual RubroObservacion Rubro { get; set; }


        [DataType(DataType.Html)]
        public string Resumen { get; set; }

        [DataType(DataType.Html)]
        public string Texto { get; set; }

        /// <summary>
        /// Aca la idea es guardarse las normas que aplican a las observaciones
        /// </summary>
        public virtual ICollection<Norma> Normas { get; set; }

        /// <summary>
        /// Aca voy a tener todas las excepciones de esta observacion de esta posicion
        /// </summary>
        public virtual ICollection<ExcepcionObservacion> ExcepcionesObservaciones { get; set; }

        /// <summary>
        /// Aunque no es necesario
        /// </summary>
        public virtual ICollection<PosicionNCM> Posiciones { get; set; }


        public virtual ICollection<PosicionIncluirObservacionNCM> PosicionesIncluidas { get; set; }
        public virtual ICollection<PosicionExcluirObservacionNCM> PosicionesExcluidas { get; set; }


        public string Codigo { get; set; }


        /// <summary>
        /// Every collection is created empty, so ToObservacionView and the prefix checks can
        /// iterate without null checks.
        /// </summary>
        public ObservacionNCM()
        {
            this.Normas = new List<Norma>();
            this.Posiciones = new List<PosicionNCM>();
            this.ExcepcionesObservaciones = new List<ExcepcionObservacion>();
            this.PosicionesIncluidas = new List<PosicionIncluirObservacionNCM>();
            this.PosicionesExcluidas = new List<PosicionExcluirObservacionNCM>();
        }


        /// <summary>
        /// The two flags let callers leave out Texto and Resumen; for example,
        /// ToObservacionView(false) keeps the summary and leaves Texto at its default. The Ambito
        /// and Rubro names are filled only when those relations are loaded.
        /// </summary>
        public ObservacionView ToObservacionView(bool CargarTexto = true, bool CargarResumen = true)
        {
            ObservacionView Observacion = new ObservacionView();

            if (this.Ambito != null)
            {
                Observacion.Ambito = this.Ambito.Nombre;
            }

            Observacion.ID = this.ID;
            Observacion.Nombre = this.Nombre;
            if (CargarResumen)
            {
                Observacion.Resumen = this.Resumen;
            }
            if (this.Rubro != null)
            {
                Observacion.Rubro = this.Rubro.Nombre;
            }
            if (CargarTexto)
            {
                Observacion.Texto = this.Texto;
            }


            // Each exception view carries that exception's own positions built with
            // ToPosicionView(true, true), whereas the observation's own positions below use
            // ToPosicionView(false, false).
            foreach (ExcepcionObservacion Exceptio in this.ExcepcionesObservaciones)
            {
                Observacion.Excepciones.Add(Exceptio.ToExcepcionView());
            }

            foreach (PosicionNCM Posicion in this.Posiciones)
            {
                Observacion.Posiciones.Add(Posicion.ToPosicionView(false, false));
            }

            // Norms are projected to ClaveValor pairs first and then added one by one, keeping the
            // order of Normas.
            foreach (ClaveValor N in this.Normas.Select(N => N.ToClaveValor()))
            {
                Observacion.Normas.Add(N);
            }
            return Observacion;
        }

        /// <summary>
        /// Returns true only when some include row is a prefix of Posicion and no exclude row is;
        /// checking the exclusions last makes them override. Example: include 3004 and exclude
        /// 300490; 30049099 gives false, 30041019 gives true, and 3005 gives false.
        /// </summary>
        public bool PosicionIncluida(string Posicion)
        {
            bool PosicionIncluida = false;
            foreach (PosicionIncluirObservacionNCM P in this.PosicionesIncluidas)
            {
                if (Posicion.StartsWith(P.Posicion))
                {
                    PosicionIncluida = true;
                }

            }

            foreach (PosicionExcluirObservacionNCM P in this.PosicionesExcluidas)
            {
                if (Posicion.StartsWith(P.Posicion))
                {
                    PosicionIncluida = false;
                }
            }

            return PosicionIncluida;
        }

        /// <summary>
        /// Returns an empty string when there are no rows; otherwise rows 3004 and 3005 give
        /// 3004,3005.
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


        //Para activar las posiciones masivas
        /// <summary>
        /// Es para ingresar masivamente las posiciones
        /// </summary>
        public string PosicionesIncluir { get; set; }

        /// <summary>
        /// Es para ingresar masivamente las posiciones
        /// </summary>
        public string PosicionesExcluir { get; set; }
    }
}
