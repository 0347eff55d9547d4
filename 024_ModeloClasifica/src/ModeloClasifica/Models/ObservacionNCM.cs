/*
 * Models an observation on nomenclature positions: a name, summary and text, a required scope
 * (AmbitoID), an optional category (RubroObservacionID), a code, the norms behind it, its
 * exceptions and the positions it covers. Coverage is expressed by include and exclude code
 * prefixes, which PosicionIncluida checks and the SeparadasComa methods print. ToObservacionView
 * assembles an ObservacionView, delegating each exception to ExcepcionObservacion.ToExcepcionView
 * and each position to PosicionNCM.ToPosicionView.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using ModeloClasifica.Models;
using ModeloClasifica.ViewModels;
using ModeloClasifica.ViewModels.Nomenclador;

namespace ModeloClasifica.Models
{
    public class ObservacionNCM
    {
        public int ID { get; set; }
        public string Nombre { get; set; }
        public int AmbitoID { get; set; }
        public virtual Ambito Ambito { get; set; }
        public int? RubroObservacionID { get; set; }
        public virtual RubroObservacion Rubro { get; set; }
        public string Resumen { get; set; }
        public string Texto { get; set; }

        public virtual ICollection<Norma> Normas { get; set; }
        public virtual ICollection<ExcepcionObservacion> ExcepcionesObservaciones { get; set; }
        public virtual ICollection<PosicionNCM> Posiciones { get; set; }
        public virtual ICollection<PosicionIncluirObservacionNCM> PosicionesIncluidas { get; set; }
        public virtual ICollection<PosicionExcluirObservacionNCM> PosicionesExcluidas { get; set; }

        public string Codigo { get; set; }
         public ObservacionNCM()
        {
            Normas = new List<Norma>();
            Posiciones = new List<PosicionNCM>();
            ExcepcionesObservaciones = new List<ExcepcionObservacion>();
            PosicionesIncluidas = new List<PosicionIncluirObservacionNCM>();
            PosicionesExcluidas = new List<PosicionExcluirObservacionNCM>();
        }


        /// <summary>
        /// Each read of a related object sits in its own try block whose catch discards the
        /// exception. A failure reading Ambito, Rubro, the exceptions or the positions therefore
        /// leaves only that part of the view empty or partial, and the rest is still returned.
        /// </summary>
        public ObservacionView ToObservacionView(bool CargarTexto = true)
        {
            ObservacionView Obs = new ObservacionView();

            try
            {
                if (Ambito != null) {
                    Obs.Ambito = Ambito.Nombre; 
                }
            }
            catch (Exception x) { }

           
            Obs.ID = this.ID;
            Obs.Nombre = Nombre;
            Obs.Resumen = Resumen;

            try
            {
                if (Rubro != null)
                {
                    Obs.Rubro = Rubro.Nombre;
                }
            }
            catch (Exception x) { }
            
            // With CargarTexto false, Obs.Texto is left unset; the default of true copies it. ID,
            // name and summary are copied in every case.
            if (CargarTexto)
            {
                Obs.Texto = Texto;
            }
            // If one exception's conversion throws, the loop stops there: exceptions added before
            // it stay in the view and later ones are skipped. The positions loop below behaves the
            // same way.
            try
            {
                foreach (ExcepcionObservacion ExObs in ExcepcionesObservaciones)
                {
                    Obs.Excepciones.Add(ExObs.ToExcepcionView());
                }
            }
            catch (Exception x) { }

            try
            {
                foreach (PosicionNCM Posicion in Posiciones)
                {
                    Obs.Posiciones.Add(Posicion.ToPosicionView());
                }
            }
            catch (Exception x) { }

            return Obs;
        }


        /// <summary>
        /// Exclusions are checked after inclusions and override them, so a code counts as included
        /// only if it starts with some included prefix and with none of the excluded ones.
        /// </summary>
        public bool PosicionIncluida(string Posicion)
        {
            bool Incluida = false;

            foreach (PosicionIncluirObservacionNCM NCMIncluir in PosicionesIncluidas)
            {
                if (Posicion.StartsWith(NCMIncluir.Posicion))
                {
                    Incluida = true;
                }
            }

            foreach (PosicionExcluirObservacionNCM NCMExcluir in PosicionesExcluidas)
            {
                if (Posicion.StartsWith(NCMExcluir.Posicion))
                {
                    Incluida = false;
                }
            }

            return Incluida;

        }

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

        /// <summary>
        /// These two strings are separate from the PosicionesIncluidas and PosicionesExcluidas
        /// collections; no method in this class reads or fills them.
        /// </summary>
        public string PosicionesIncluir { get; set; }
        public string PosicionesExcluir { get; set; }
    }
}
