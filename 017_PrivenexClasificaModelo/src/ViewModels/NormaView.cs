/*
 * Full detail of one norm: its identity and text fields, flags for checked and claimed state, a
 * Nota, attached files, articles, and many lists of related norms as ID–text pairs. The
 * constructor makes every collection and Nota non-null, so views can iterate over them and add to
 * them without checks.
 */
using System;
using System.Collections.Generic;
using Privenex.Clasifica.Modelo.ViewModels.Legislacion;

namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class NormaView
    {
        public int ID { get; set; }
        public string Nombre { get; set; }
        /// <summary>
        /// Fecha is text while FechaDate is a DateTime; the two are separate properties, and
        /// FechaDate stays DateTime.MinValue unless it is set.
        /// </summary>
        public string Fecha { get; set; }
        public string Titulo { get; set; }
        public string Estado { get; set; }
        public string Organismo { get; set; }
        public string Texto { get; set; }
        public DateTime FechaDate { get; set; }
        /// <summary>
        /// Mencionadas, Modificadas and Derogadas pair by name with MencionadaPor, ModificadaPor
        /// and DerogadaPor below, and each is a list of ClaveValor references.
        /// </summary>
        public List<ClaveValor> Mencionadas { get; set; }
        public List<ClaveValor> Modificadas { get; set; }
        public List<ClaveValor> Derogadas { get; set; }
        public List<ClaveValor> Protocolos { get; set; }
        public List<ClaveValor> ProtocolosAdicionales { get; set; }
        public List<ClaveValor> ProtocolosAdhesion { get; set; }
        public List<ClaveValor> Apendices { get; set; }
        public List<ClaveValor> Rectificados { get; set; }
        public List<ClaveValor> ActasRectificacion { get; set; }
        public List<ClaveValor> Anexos { get; set; }
        public List<ClaveValor> ModificadaPor { get; set; }
        public List<ClaveValor> DerogadaPor { get; set; }
        public List<ClaveValor> MencionadaPor { get; set; }
        public List<ArchivoNormaView> Archivos { get; set; }
        /// <summary>
        /// Chequeada, ChequeadaPorTodos and Reclamada are independent flags, and each is false
        /// until set.
        /// </summary>
        public bool Chequeada { get; set; }
        public bool ChequeadaPorTodos { get; set; }
        public bool Reclamada { get; set; }
        public ClaveValor Nota { get; set; }
        public List<ArticuloView> Articulos { get; set; }



        /// <summary>
        /// Creates all fifteen lists empty and sets Nota to a blank ClaveValor with ID 0 and null
        /// Valor and Tag.
        /// </summary>
        public NormaView()
        {
            this.Mencionadas = new List<ClaveValor>();
            this.Modificadas = new List<ClaveValor>();
            this.Derogadas = new List<ClaveValor>();
            this.Anexos = new List<ClaveValor>();

            this.Protocolos = new List<ClaveValor>();
            this.ProtocolosAdicionales = new List<ClaveValor>();
            this.ProtocolosAdhesion = new List<ClaveValor>();
            this.Apendices = new List<ClaveValor>();
            this.Rectificados = new List<ClaveValor>();
            this.ActasRectificacion = new List<ClaveValor>();
            

            this.ModificadaPor = new List<ClaveValor>();
            this.DerogadaPor = new List<ClaveValor>();
            this.MencionadaPor = new List<ClaveValor>();
            this.Archivos = new List<ArchivoNormaView>();
            this.Nota = new ClaveValor();
            this.Articulos = new List<ArticuloView>();
        }
    }
}
