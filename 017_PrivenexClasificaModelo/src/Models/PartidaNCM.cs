/*
 * Represents an NCM heading with a number, a title and an HTML explanatory note, linked to one
 * chapter through the required CapituloID.
 */
using System.ComponentModel.DataAnnotations;

namespace Privenex.Clasifica.Modelo.Models
{
    /// <summary>
    /// Tabla Maestro
    /// </summary>
    public class PartidaNCM
    {
        public int ID { get; set; }

        public string Numero { get; set; }

        public string Titulo { get; set; }

        [DataType(DataType.Html)]
        public string NotaExplicativa { get; set; }

        public int CapituloID { get; set; }
        public virtual CapituloNCM Capitulo { get; set; }
    }
}
