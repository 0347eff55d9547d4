/*
 * Describes an internal tax with a nominal and an effective rate, a free-text rate description and
 * text, the norms behind it, and the positions it applies to, chosen by include and exclude code
 * prefixes. PosicionIncluida checks one code against those prefixes. The two SeparadasComa methods
 * build comma-joined lists by hand instead of with string.Join. The constructor creates every
 * collection empty so a new object can be queried and filled at once.
 */
using System;
using System.Collections.Generic;
using ModeloClasifica.Models;

namespace ModeloClasifica.Models
{
    public class ImpuestosInternos
    {
        public int ID { get; set; }
        public string Descripcion { get; set; }
        public double TasaNominal { get; set; }
        public double TasaEfectiva { get; set; }
        public string DescripcionTasas { get; set; } //Se crea esta descripcion por que dependiendo del tipo de impuesto
        //puede haber más de una tasa. Esto lo manejará el cliente

        public virtual ICollection<Norma> Normas { get; set; }
        public virtual ICollection<PosicionNCM> Posiciones { get; set; }
        public virtual ICollection<PosicionIncluirImpuestosInternos> PosicionesIncluidas{ get; set; }
        public virtual ICollection<PosicionExcluirImpuestosInternos> PosicionesExcluidas { get; set; }
        public string Texto { get; set; }

     
        public ImpuestosInternos()
        {
            Normas = new List<Norma>();
            Posiciones = new List<PosicionNCM>();
            PosicionesIncluidas = new List<PosicionIncluirImpuestosInternos>();
            PosicionesExcluidas = new List<PosicionExcluirImpuestosInternos>();
        }

        /// <summary>
        /// Every included prefix is tried, then every excluded prefix; a match in the second list
        /// resets the result to false whatever matched before. Example: with "22" included and
        /// "2201" excluded, "22030000" gives true and "22011000" gives false.
        /// </summary>
        public bool PosicionIncluida(string Posicion)
        {
            bool Incluida = false;

            foreach (PosicionIncluirImpuestosInternos NCMIncluir in PosicionesIncluidas)
            {
                if (Posicion.StartsWith(NCMIncluir.Posicion))
                {
                    Incluida = true;
                }
            }

            foreach (PosicionExcluirImpuestosInternos NCMExcluir in PosicionesExcluidas)
            {
                if (Posicion.StartsWith(NCMExcluir.Posicion))
                {
                    Incluida = false;
                }
            }

            return Incluida;
        }


        /// <summary>
        /// The first code is assigned as is and each later one is appended after a comma, so
        /// entries "22" and "24" yield "22,24", and an empty collection yields "".
        /// </summary>
        public string PosicionesIncluidasSeparadasComa()
        {
            string Salida = "";
            foreach (PosicionIncluirImpuestosInternos NCMAsociado in PosicionesIncluidas)
            {
                if (Salida == "")
                {
                    Salida = NCMAsociado.Posicion;
                }
                else
                {
                    Salida = Salida + "," + NCMAsociado.Posicion;
                }
            }
            return Salida;
        }

        /// <summary>
        /// Builds the excluded list the same way, by repeated string concatenation in enumeration
        /// order.
        /// </summary>
        public string PosicionesExcluidasSeparadasComa()
        {
            string Salida = "";
            foreach (PosicionExcluirImpuestosInternos NCMAsociado in PosicionesExcluidas)
            {
                if (Salida == "")
                {
                    Salida = NCMAsociado.Posicion;
                }
                else
                {
                    Salida = Salida + "," + NCMAsociado.Posicion;
                }
            }
            return Salida;
        }

    }
}
