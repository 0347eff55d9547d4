/*
 * Holds the view shapes for classification screens. PosicionNCMView gathers everything shown for
 * one position: its text, section, chapter, tariffs, suffixes, import and export observations,
 * rules, rulings, criterion and reference values, dumping, IVA and ImpuestosInternos entries. The
 * *Lista types are slimmer rows for result lists, and each ListaPosiciones* wrapper pairs one page
 * of rows with a CantidadRegistros total. ChequeoView carries counters, and LoginModel carries
 * login form input with validation attributes.
 */
using Privenex.Clasifica.Modelo.Models;
using Privenex.Clasifica.Modelo.Models.Nomenclador.ProductosQuimicos;
using Modelo.ViewModels;
using ModeloClasifica.ViewModels.Nomenclador.NCM;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;

namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class PosicionNCMView
    {
        public int ID { get; set; }
        public string Posicion { get; set; }
        public string Texto { get; set; }
        public string TextoAnidado { get; set; }
        public RamoNCM Ramo { get; set; }
        public string ReglasClasificacion { get; set; }

        public string Unidad { get; set; }

        public List<ArancelView> Aranceles { get; set; }
        public List<SufijoNCM> Sufijos { get; set; }
        public SeccionView Seccion { get; set; }
        public CapituloView Capitulo { get; set; }
        public List<RubroView> ObservacionesImportacion { get; set; }
        public List<RubroView> ObservacionesExportacion { get; set; }
        public List<ReglaInterpretacion> Reglas { get; set; }
        public List<ResolucionClasificacionView> ResolucionesClasificacion { get; set; }
        public List<ValorCriterioReferenciaView> ValoresCriterio { get; set; }
        public List<ValorCriterioReferenciaView> ValoresReferencia { get; set; }
        public List<DumpingNCMView> Dumpings { get; set; }
        public List<IVAView> IVA { get; set; }
        /// <summary>
        /// Not set by the constructor, so this list is null on a new instance until it is assigned.
        /// </summary>
        public List<ImpuestosInternosView> ImpuestosInternos { get; set; }
        public List<ClaveValor> AntecedentesValorCriterio { get; set; }
        public List<ClaveValor> AntecedentesValorReferencia { get; set; }

        /// <summary>
        /// Nothing ties this flag to NombreLNA and TextoLNA; the code that fills the view must keep
        /// the three consistent.
        /// </summary>
        public bool TieneLNA { get; set; }
        public string NombreLNA { get; set; }
        public string TextoLNA { get; set; }
        /// <summary>
        /// Creates every list except ImpuestosInternos, plus new empty SeccionView, CapituloView
        /// and RamoNCM objects. A view can therefore read Seccion.Numero or loop over Aranceles on
        /// a freshly made instance without null checks.
        /// </summary>
        public PosicionNCMView()
        {
            Sufijos = new List<SufijoNCM>();
            ValoresCriterio = new List<ValorCriterioReferenciaView>();
            ValoresReferencia = new List<ValorCriterioReferenciaView>();
            ObservacionesImportacion = new List<RubroView>();
            ObservacionesExportacion = new List<RubroView>();
            Reglas = new List<ReglaInterpretacion>();
            ResolucionesClasificacion = new List<ResolucionClasificacionView>();
            Seccion = new SeccionView();
            Capitulo = new CapituloView();
            Ramo = new RamoNCM();
            Dumpings = new List<DumpingNCMView>();
            IVA = new List<IVAView>();
            AntecedentesValorCriterio = new List<ClaveValor>();
            AntecedentesValorReferencia = new List<ClaveValor>();
            Aranceles = new List<ArancelView>();
        }
    }

    /// <summary>
    /// Row that carries only ID, position and text, with none of the nested data of
    /// PosicionNCMView.
    /// </summary>
    public class PosicionNCMViewLista
    {
        public int ID { get; set; }
        public string Posicion { get; set; }
        public string Texto { get; set; }

    }

    /// <summary>
    /// Ruling data; Fecha is a string rather than a DateTime, so any ordering on it compares text,
    /// not dates.
    /// </summary>
    public class ResolucionClasificacionView
    {
        public int ID { get; set; }
        public ClaveValor Norma { get; set; }
        /// <summary>
        /// DataType.Html marks Texto as HTML for display templates.
        /// </summary>
        [DataType(DataType.Html)]
        public string Texto { get; set; }
        public string Posicion { get; set; }
        public string Fecha { get; set; }
        public string CriterioClasificacion { get; set; }
        public string Version { get; set; }
        public string Equivalencia2002 { get; set; }
        public bool Chequeado { get; set; }
        public string PosicionesExcluir { get; set; }
    }

    /// <summary>
    /// List row for a ruling; unlike ResolucionClasificacionView, its constructor creates an empty
    /// Norma so Norma can be read straight away.
    /// </summary>
    public class ResolucionClasificacionViewLista
    {
        public int ID { get; set; }
        public string Posicion { get; set; }
        public string Texto { get; set; }
        public string Fecha { get; set; }
        public string Version { get; set; }
        public ClaveValor Norma { get; set; }
        public ResolucionClasificacionViewLista()
        {
            this.Norma = new ClaveValor();
        }
        
    }

    /// <summary>
    /// Section header data, with the number kept as a string next to the title and the legal note
    /// text.
    /// </summary>
    public class SeccionView
    {
        public string Numero { get; set; }
        public string Titulo { get; set; }
        public string NotaLegal { get; set; }
    }

    /// <summary>
    /// Value row with a float amount and its unit, lists of GrupoView and ClaveValor entries, a
    /// Norma, a date string and a Historico flag. The constructor creates Grupos and Posiciones but
    /// leaves Norma null.
    /// </summary>
    public class ValorCriterioReferenciaView
    {
        public int ID { get; set; }
        /// <summary>
        /// A float keeps about seven significant digits, so an amount such as 12345.678 is stored
        /// as 12345.677734375.
        /// </summary>
        public float Valor { get; set; }
        public string Unidad { get; set; }
        public List<GrupoView> Grupos { get; set; }
        public List<ClaveValor> Posiciones { get; set; }
        public ClaveValor Norma { get; set; }
        public string Fecha { get; set; }
        public string Descripcion { get; set; }
        public bool Historico { get; set; }

        public ValorCriterioReferenciaView()
        {
            this.Grupos = new List<GrupoView>();
            this.Posiciones = new List<ClaveValor>();
        }
    }


    /// <summary>
    /// Wraps one ValorCriterioNCM with a list of GrupoPaises; there is no constructor, so Grupos
    /// starts null.
    /// </summary>
    public class ValorCriterioView
    {
        public ValorCriterioNCM ValorCriterio { get; set; }
        public List<GrupoPaises> Grupos { get; set; }
    }

    /// <summary>
    /// Wraps one ValorReferenciaNCM with a list of GrupoPaises; Grupos likewise starts null.
    /// </summary>
    public class ValorReferenciaView
    {
        public ValorReferenciaNCM ValorReferencia { get; set; }
        public List<GrupoPaises> Grupos { get; set; }
    }

    /// <summary>
    /// Page wrapper in which CantidadRegistros is set on its own, apart from Posiciones.Count, so
    /// it can hold a total larger than the rows present, such as 137 while the list has 20 rows.
    /// </summary>
    public class ListaPosicionesProductoQuimico
    {
        public List<ProductoQuimico> Posiciones { get; set; }
        public int CantidadRegistros { get; set; }
        public ListaPosicionesProductoQuimico()
        {
            this.Posiciones = new List<ProductoQuimico>();
        }
    }

    /// <summary>
    /// Same shape as ListaPosicionesProductoQuimico, holding PosicionRemo rows and a separate
    /// total.
    /// </summary>
    public class ListaPosicionesRemo
    {
        public List<PosicionRemo> Posiciones { get; set; }
        public int CantidadRegistros { get; set; }
        public ListaPosicionesRemo()
        {
            this.Posiciones = new List<PosicionRemo>();
        }
    }
    /// <summary>
    /// Same shape again, holding PosicionTRAMViewLista rows with a separate total.
    /// </summary>
    public class ListaPosicionesTRAM
    {
        public List<PosicionTRAMViewLista> Posiciones { get; set; }
        public int CantidadRegistros { get; set; }
        public ListaPosicionesTRAM()
        {
            this.Posiciones = new List<PosicionTRAMViewLista>();
        }
    }

    /// <summary>
    /// Has the same fields as PosicionTRAMViewLista; only the Lista type is used by
    /// ListaPosicionesTRAM in this file.
    /// </summary>
    public class PosicionTRAMView
    {
        public int ID { get; set; }
        public string Posicion { get; set; }
        public string Texto { get; set; }
    }

    public class PosicionTRAMViewLista
    {
        public int ID { get; set; }
        public string Posicion { get; set; }
        public string Texto { get; set; }
    }


    /// <summary>
    /// Four independent counters; nothing here requires them to add up to any total.
    /// </summary>
    public class ChequeoView
    {
        public int CantChequeados { get; set; }
        public int CantNoChequeados { get; set; }
        public int CantChequeadosIncompletos { get; set; }
        public int CantReclamados { get; set; }
    }

    /// <summary>
    /// Login form input: Required makes model validation reject a missing user name or password,
    /// DataType.Password asks templates to render a masked field, and Display sets the labels.
    /// </summary>
    public class LoginModel
    {
        [Required]
        [Display(Name = "Nombre de usuario")]
        public string UserName { get; set; }

        [Required]
        [DataType(DataType.Password)]
        [Display(Name = "Contraseña")]
        public string Password { get; set; }

        [Display(Name = "¿Recordar cuenta?")]
        public bool RememberMe { get; set; }

        /// <summary>
        /// This token field, the other token field, the public key and the serial number carry no
        /// attributes, so validation accepts them when empty.
        /// </summary>
        public string TokenLogin { get; set; }

        public string TokenLoginFirmado { get; set; }

        public string ClavePublica { get; set; }

        public string NroSerie { get; set; }

    }
}
