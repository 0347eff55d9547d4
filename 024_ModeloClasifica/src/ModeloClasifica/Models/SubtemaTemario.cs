/*
 * Subtema node with an optional parent TemaTemario, linked through the nullable TemaTemarioID. It
 * also holds child TituloTemario entries and linked Norma entries.
 */
using System.Collections.Generic;

namespace ModeloClasifica.Models
{
    public class SubtemaTemario
    {
        public int ID { get; set; }
        public string Nombre { get; set; }
        public int? TemaTemarioID { get; set; }
        public virtual TemaTemario TemaTemario { get; set; }
        public virtual ICollection<TituloTemario> Titulos { get; set; }
        public virtual ICollection<Norma> Normas { get; set; }

        public SubtemaTemario()
        {
            // Both collections start empty, so Add works at once. TemaTemario does not set up its
            // own Subtemas in the same way.
            Normas = new List<Norma>();
            Titulos = new List<TituloTemario>();
        }
    }
}
