/*
 * A chapter of the nomenclature, holding its number, title and notes. It links up to a required
 * section and an optional branch, and down to its subchapters and headings; the constructor starts
 * both child collections empty.
 */
using System.Collections.Generic;
using ModeloClasifica.Models;

namespace ModeloClasifica.Models
{
    public class CapituloNCM
    {
        public int ID { get; set; }
        public string Numero { get; set; }
        public string Titulo { get; set; }
        public string NotaExplicativa { get; set; }
        public string NotaLegal { get; set; }

        /// <summary>
        /// RamoID is nullable, so a chapter may exist without a branch, while SeccionID is
        /// required.
        /// </summary>
        public int? RamoID { get; set; }
        public virtual RamoNCM Ramo { get; set; }

        public int SeccionID { get; set; }
        public virtual SeccionNCM Seccion { get; set; }

        public virtual ICollection<SubcapituloNCM> Subcapitulos { get; set; }

        public virtual ICollection<PartidaNCM> Partidas { get; set; }

        public CapituloNCM()
        {
            Subcapitulos = new List<SubcapituloNCM>();
            Partidas = new List<PartidaNCM>();
        }

    }
}
