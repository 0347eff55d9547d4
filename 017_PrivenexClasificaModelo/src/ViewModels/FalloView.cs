/*
 * Detail of one Fallo; unlike FalloLista, its Resumenes are bare strings, and it adds a Chequeado
 * flag.
 */
using System.Collections.Generic;

namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class FalloView
    {
        public int ID { get; set; }
        public string NroExpediente { get; set; }
        public string Texto { get; set; }
        public string Autos { get; set; }
        public string Fecha { get; set; }
        public string Tribunal { get; set; }
        public string Sala { get; set; }
        public List<string> Resumenes { get; set; }
        public bool Chequeado { get; set; }
        /// <summary>
        /// Resumenes is an empty list of strings, not null, after construction.
        /// </summary>
        public FalloView() {
            this.Resumenes = new List<string>();
        }
    }
}
