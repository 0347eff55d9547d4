/*
 * Country record with a name and a SIM name, a SIM numeric code, ISO codes in numeric, two-letter
 * and three-letter form, an integer Grupo and an image kept as raw bytes. It links to many Norma
 * and many GrupoPaises records through virtual collections, and the constructor starts both
 * collections empty so callers can add to them without a null check.
 */
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations.Schema;

namespace Privenex.Clasifica.Modelo.Models
{
    /// <summary>
    /// Country, with its SIM name and code, ISO numeric code and both privenex codes.
    /// </summary>
    public class Pais
    {
        public int ID { get; set; }
        public string Nombre { get; set; }
        public string NombreSIM { get; set; }

        public string CodigoNumericoSIM { get; set; }

        public string CodigoNumericoISO { get; set; }
        public string CodigoAlfa2ISO { get; set; }
        public string CodigoAlfa3ISO { get; set; }

        /// <summary>
        /// Plain integer kept apart from the Grupos collection; nothing in this class keeps the two
        /// in step.
        /// </summary>
        public int Grupo { get; set; }
        public byte[] Imagen { get; set; }

        public virtual ICollection<Norma> Normas { get; set; }
        public virtual ICollection<GrupoPaises> Grupos { get; set; }

        public Pais()
        {
            Normas = new List<Norma>();
            Grupos = new List<GrupoPaises>();
        }
    }
}
