/*
 * Three-level outline in which TemaTemario holds SubtemaTemario entries, and each subtopic holds
 * TituloTemario entries and links to Norma records. Child-to-parent keys are nullable ints, so a
 * subtopic or a title can exist with no parent.
 */
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;

namespace Privenex.Clasifica.Modelo.Models
{
    public class SubtemaTemario
    {
        public int ID { get; set; }

        [Display(Name = "Subtema")]
        public string Nombre { get; set; }

        public int? TemaTemarioID { get; set; }
        public virtual TemaTemario TemaTemario { get; set; }

        public virtual ICollection<TituloTemario> Titulos { get; set; }
        public virtual ICollection<Norma> Normas { get; set; }

        /// <summary>
        /// Starts Normas and Titulos empty, so a new subtopic can be added to without null checks.
        /// </summary>
        public SubtemaTemario()
        {
            Normas = new List<Norma>();
            Titulos = new List<TituloTemario>();
        }
    }

    public class TemaTemario
    {
        public int ID { get; set; }
        public string Nombre { get; set; }
        /// <summary>
        /// No constructor sets this collection, so it is null on a freshly made TemaTemario.
        /// </summary>
        public virtual ICollection<SubtemaTemario> Subtemas { get; set; }
    }

    public class TituloTemario
    {
        public int ID { get; set; }
        public string Nombre { get; set; }
        /// <summary>
        /// DataType.Html marks Texto as holding HTML markup for display templates.
        /// </summary>
        [DataType(DataType.Html)]
        public string Texto { get; set; }

        public int? SubtemaTemarioID { get; set; }
        public virtual SubtemaTemario SubtemaTemario { get; set; }

    }
}
