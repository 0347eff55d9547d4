/*
 * Defines Norma and two lookups it requires, Organismo and TipoNorma. A Norma carries a required
 * Numero, a year of at most four characters, publication and load dates, and HTML text. It has
 * required links to TipoNorma, EstadoNorma and Organismo, plus an optional specification and
 * loading user. Its collections link it to other Norma rows and to observations, files, countries
 * and modifications, and the constructor gives each collection an empty list. ToClaveValor reduces
 * a Norma to its ID, name and state key.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using System.Data.Entity;
using Privenex.Clasifica.Modelo.Models.Intelligence.Modificaciones;
using Privenex.Clasifica.Modelo.Models.Usuario;
using Privenex.Clasifica.Modelo.ViewModels;

namespace Privenex.Clasifica.Modelo.Models
{
    public class Norma
    {
        public int ID { get; set; }
        public string Nombre { get; set; }

        [Required]
        public string Numero { get; set; }

        /// <summary>
        /// StringLength sets only a maximum of four characters, so shorter values also pass
        /// validation.
        /// </summary>
        [StringLength(4, ErrorMessage = "El año debe tener 4 caracteres")]
        public string Año { get; set; }

        public int TipoNormaID { get; set; }
        public virtual TipoNorma Tipo { get; set; }

        /// <summary>
        /// ApplyFormatInEditMode makes edit fields show the same dd-MM-yyyy form as display, so
        /// input is presented day first.
        /// </summary>
        [DataType(DataType.Date)]
        [DisplayFormat(DataFormatString = "{0:dd-MM-yyyy}", ApplyFormatInEditMode = true)]
        public DateTime FechaPublicacion { get; set; }
        public string Titulo { get; set; }

        public int EstadoNormaID { get; set; }
        public virtual EstadoNorma Estado { get; set; }

        /// <summary>
        /// DataType.Html marks Texto as HTML markup for UI helpers. The attribute does not validate
        /// or alter the content.
        /// </summary>
        [DataType(DataType.Html)]
        public string Texto { get; set; }

        public int OrganismoID { get; set; }
        public virtual Organismo Organismo { get; set; }

        [DataType(DataType.Date)]
        [DisplayFormat(DataFormatString = "{0:dd-MM-yyyy}", ApplyFormatInEditMode = true)]
        public DateTime FechaCarga { get; set; }

        /// <summary>
        /// Optional specification. NumeroEspecificacion is a free string and is not tied to it by
        /// any rule in this class.
        /// </summary>
        public int? EspecificacionNormaID { get; set; }
        public virtual EspecificacionNorma EspecificacionNorma { get; set; }
        public string NumeroEspecificacion { get; set; }

        public int? UsuarioCargaID { get; set; }
        /// <summary>
        /// The ForeignKey attribute binds UsuarioCarga to UsuarioCargaID. Because the key is
        /// nullable, a Norma may have no loading user.
        /// </summary>
        [ForeignKey("UsuarioCargaID")]
        public virtual UserProfile UsuarioCarga { get; set; }

        ///////////////////////////////////////////
        // Relaciones - INICIO
        ///////////////////////////////////////////
        public virtual ICollection<Norma> Mencionadas { get; set; }
        /// <summary>
        /// This collection, Mencionadas above it and the eight below it through ActasRectificacion
        /// are ten separate self-references from one Norma to other Norma rows.
        /// </summary>
        public virtual ICollection<Norma> Modificadas { get; set; }
        public virtual ICollection<Norma> Derogadas { get; set; }
        public virtual ICollection<Norma> Anexos { get; set; }
        public virtual ICollection<Norma> Protocolos { get; set; }
        public virtual ICollection<Norma> ProtocolosAdicionales { get; set; }
        public virtual ICollection<Norma> ProtocolosAdhesion { get; set; }
        public virtual ICollection<Norma> Apendices { get; set; }
        public virtual ICollection<Norma> Rectificados { get; set; }
        public virtual ICollection<Norma> ActasRectificacion { get; set; }
        public virtual ICollection<ObservacionNCM> Observaciones { get; set; }
        public virtual ICollection<SubtemaTemario> SubtemasTemario { get; set; }
        public virtual ICollection<DumpingNCM> Dumping { get; set; }
        public virtual ICollection<ArchivoNorma> Archivos { get; set; }
        public virtual ICollection<ImpuestosInternos> ImpuestosInternos { get; set; }
        public virtual ICollection<Pais> Paises { get; set; }
        public virtual ICollection<ModificacionNorma> Modificaciones { get; set; }
        ///////////////////////////////////////////
        // Relaciones - FIN
        ///////////////////////////////////////////

        /// <summary>
        /// Constructor
        /// </summary>
        public Norma()
        {
            // Every relation starts as an empty List, so code can add to or enumerate it on a new
            // Norma without null checks.
            this.Mencionadas = new List<Norma>();
            this.Modificadas = new List<Norma>();
            this.Derogadas = new List<Norma>();
            this.Anexos = new List<Norma>();
            this.Protocolos = new List<Norma>();
            this.ProtocolosAdicionales = new List<Norma>();
            this.ProtocolosAdhesion = new List<Norma>();
            this.Apendices = new List<Norma>();
            this.Rectificados = new List<Norma>();
            this.ActasRectificacion = new List<Norma>();
            this.Observaciones = new List<ObservacionNCM>();
            this.SubtemasTemario = new List<SubtemaTemario>();
            this.Dumping = new List<DumpingNCM>();
            this.Archivos = new List<ArchivoNorma>();
            this.Paises = new List<Pais>();
            this.ImpuestosInternos = new List<ImpuestosInternos>();
            this.Modificaciones = new List<ModificacionNorma>();
        }

        // Convertir Norma a ClaveValor
        public ClaveValor ToClaveValor()
        {
            // Tag carries the state key as text, e.g. EstadoNormaID 2 gives Tag "2". Valor takes
            // Nombre, which may be null, not Titulo or Numero.
            return new ClaveValor {ID = this.ID, Valor = this.Nombre, Tag = this.EstadoNormaID.ToString()};
        }
    }

    /// <summary>
    /// Lookup with Sigla and Nombre text, which Norma requires through OrganismoID.
    /// </summary>
    public class Organismo
    {
        public int ID { get; set; }
        public string Sigla { get; set; }
        public string Nombre { get; set; }
    }

    /// <summary>
    /// Lookup holding only a name, which Norma requires through TipoNormaID.
    /// </summary>
    public class TipoNorma
    {
        public int ID { get; set; }
        public string Nombre { get; set; }
    }
}
