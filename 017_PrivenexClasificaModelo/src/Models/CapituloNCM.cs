/*
 * Represents an NCM chapter inside a section, optionally grouped under a RamoNCM, together with
 * its subchapters and headings, and projects itself into a chapter view.
 */
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using Modelo.ViewModels;

namespace Privenex.Clasifica.Modelo.Models
{
    /// <summary>
    /// Maestro
    /// </summary>
    public class CapituloNCM
    {
        public int ID { get; set; }

        public string Numero { get; set; }

        public string Titulo { get; set; }

        [DataType(DataType.Html)]
        public string NotaExplicativa { get; set; }

        [DataType(DataType.Html)]
        public string NotaLegal { get; set; }

        /// <summary>
        /// The ramo link is optional, unlike SeccionID below, which every chapter must carry.
        /// </summary>
        public int? RamoID { get; set; }
        public virtual RamoNCM Ramo { get; set; }

        public int SeccionID { get; set; }
        public virtual SeccionNCM Seccion { get; set; }

        public virtual ICollection<SubcapituloNCM> Subcapitulos { get; set; }

        public virtual ICollection<PartidaNCM> Partidas { get; set; }

        public CapituloNCM()
        {
            this.Subcapitulos = new List<SubcapituloNCM>();
            this.Partidas = new List<PartidaNCM>();
        }

        /// <summary>
        /// Copies the number, the title and both notes, and nests the section view only when
        /// Seccion is loaded; subchapters and headings are left out of the view.
        /// </summary>
        public CapituloView ToView()
        {
            CapituloView CapituloHuesos = new CapituloView
            {
                Numero = this.Numero,
                Titulo = this.Titulo,
                NotaExplicativa = this.NotaExplicativa,
                NotaLegal = this.NotaLegal
            };

            if (this.Seccion != null)
            {
                CapituloHuesos.Seccion = this.Seccion.ToView();
            }

            return CapituloHuesos;
        }

    }
}
