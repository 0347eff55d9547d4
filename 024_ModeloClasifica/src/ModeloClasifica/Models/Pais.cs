/*
 * Pais entry with names, several code strings, an int Grupo and image bytes. It also holds
 * collections of Norma and GrupoPaises, and GrupoPaises holds the reverse Paises collection.
 */
using System.Collections.Generic;

namespace ModeloClasifica.Models
{
    public class Pais
    {
        public int ID { get; set; }
        public string Nombre { get; set; }
        public string NombreSIM { get; set; }
        public string CodigoNumericoSIM { get; set; }
        public string CodigoNumericoISO { get; set; }
        public string CodigoAlfa2ISO { get; set; }
        public string CodigoAlfa3ISO { get; set; }
        public int Grupo { get; set; }
        public byte[] Imagen { get; set; }

        public virtual ICollection<Norma> Normas { get; set; }
        public virtual ICollection<GrupoPaises> Grupos { get; set; }

        public Pais()
        {
            // Both collections start empty, so callers can add to them without a null check. The
            // int Grupo is separate from the Grupos collection, and this class does not keep the
            // two in sync.
            Normas = new List<Norma>();
            Grupos = new List<GrupoPaises>();
        }
    }
}
