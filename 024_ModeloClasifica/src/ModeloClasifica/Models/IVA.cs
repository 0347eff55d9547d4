/*
 * Holds a VAT rate (Valor) and, through include and exclude code prefixes, the positions it
 * applies to. PosicionIncluida decides whether one position code falls under the rate. ToView
 * copies ID, Valor and Excepcion into IVAView. The SeparadasComa methods render the prefix lists
 * as comma-joined strings. The constructor creates every collection empty.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using ModeloClasifica.ViewModels;
using ModeloClasifica.ViewModels.Nomenclador;
using ModeloClasifica.ViewModels.Nomenclador.NCM;

namespace ModeloClasifica.Models
{
    public class IVA
    {
        public int ID { get; set; }
        public float Valor { get; set; }
        public string Excepcion { get; set; } //Se crea esta excepcion para los IVA Adicionales a los IVA 21%. Solo se cargan las excepciones
        //ej Partida 6201

        public virtual ICollection<PosicionNCM> Posiciones { get; set; }
        public virtual ICollection<PosicionIncluirIVA> PosicionesIncluidas { get; set; }
        public virtual ICollection<PosicionExcluirIVA> PosicionesExcluidas { get; set; }

        /// <summary>
        /// The collections start empty, so PosicionIncluida on a new instance returns false for any
        /// code.
        /// </summary>
        public IVA()
        {
            Posiciones = new List<PosicionNCM>();
            PosicionesIncluidas = new List<PosicionIncluirIVA>();
            PosicionesExcluidas = new List<PosicionExcluirIVA>();
        }

        public IVAView ToView()
        {
            return new IVAView()
            {
                ID = ID,
                Valor = Valor,
                Excepcion = Excepcion
            };
        }

        /// <summary>
        /// Matching is by prefix, not equality: an included "6201" covers "62011100". An excluded
        /// "620113" then turns "62011300" back to false, because the exclusion loop runs after the
        /// inclusion loop and has the last word. A null code throws.
        /// </summary>
        public bool PosicionIncluida(string Posicion)
        {
            bool Incluida = false;

            foreach (PosicionIncluirIVA NCMIncluir in PosicionesIncluidas)
            {
                if (Posicion.StartsWith(NCMIncluir.Posicion))
                {
                    Incluida = true;
                }
            }

            foreach (PosicionExcluirIVA NCMExcluir in PosicionesExcluidas)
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

        /// <summary>
        /// An empty list gives ""; otherwise entries are joined with commas and no spaces, in
        /// enumeration order.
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
