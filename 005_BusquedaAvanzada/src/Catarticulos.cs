/*
 * Holds one catalog article: tariff code, unit, quantities, prices, weights, origin, cancellation
 * and observation fields, and the annex data used by the search results view. All data lives in
 * private fields behind get/set properties, and nothing is validated or derived, so values are
 * stored exactly as set. The class is partial and implements Icarticulos_vista_resultado; that
 * interface's members sit near the end, followed by MARCA. Two lists hold annex entries and start
 * empty. The single Idarticulo_anexo and Descripcion_anexo strings hold one annex id and one annex
 * text apart from those lists.
 */
using System;
using System.Collections.Generic;
namespace Privenex.CargaMasiva.Net.DAL.Entities
{
	/// <summary>
	/// Description of catarticulos.
	/// </summary>
    public partial class catarticulos : Icarticulos_vista_resultado
	{
        #region Datos de la Entidad
        /// <summary>
        /// Text fields start as null, so readers must handle null for any value that was never set.
        /// </summary>
        private string _IdCatalogo=null;
	    private string _IDARTICULO=null;
	    private string _ncm=null;
	    private string _IdUnidad=null;
	    /// <summary>
	    /// Numeric fields start at 0, so a stored 0 cannot be told apart from a value that was
	    /// never loaded.
	    /// </summary>
	    private double _Cantidad=0;
	    private double _Preciounitario=0;
	    /// <summary>
	    /// The statistics code is kept as text, and its numeric ratio is kept in
	    /// _valorrelacionestadistica.
	    /// </summary>
	    private string _Estadistica=null;
	    private double _valorrelacionestadistica=0;
	    private string _IdPais=null;
	    private string _EstadoMerc=null;
	    private string _Sufijos=null;
	    private string _descripcion=null;
	    private string _Biendeuso=null;
	    private string _codprorrateo=null;
	    private string _insumostemp=null;
	    private string _insumosacons=null;
	    /// <summary>
	    /// Cancellation data, including the quantity and the item numbers, is stored as text, so no
	    /// numeric parsing happens here.
	    /// </summary>
	    private string _cancelaciones=null;
	    private string _cancCantidad=null;
	    private string _cancnroitem=null;
	    private string _cancnrosubitem=null;
	    private string _deresp=null;
	    private string _valorderesp=null;
	    private string _lapi=null;
	    /// <summary>
	    /// Net weight and FOB value are plain doubles, and nothing here checks them against
	    /// Cantidad or Preciounitario.
	    /// </summary>
	    private double _KGNETO=0;
	    private double _FOB=0;
	    private string _ITFILLER=null;
	    private string _otros=null;
	    private string _codigoean=null;
	    private double _ArtKgUnitario=0;
	    private string _ONCCACategoria=null;
	    private string _ONCCACortes=null;
	    private string _usuario=null;
	    /// <summary>
	    /// Set from the local clock when the object is created, not when it is saved, so an unset
	    /// fecha shows the construction time.
	    /// </summary>
	    private DateTime _fecha= DateTime.Now;
	    private string _estado=null;
	    private string _idpaisproc=null;
	    /// <summary>
	    /// _IdPais and _idpaisproc are separate fields, and nothing here links them.
	    /// </summary>
	    private string _naladisa=null;
        private string _Descripcion_Maria = null;
        /// <summary>
        /// There are nine observation slots, each null until set, and each is read only through its
        /// own property.
        /// </summary>
        private string _observacion1 = null;
        private string _observacion2 = null;
        private string _observacion3 = null;
        private string _observacion4 = null;
        private string _observacion5 = null;
        private string _observacion6 = null;
        private string _observacion7 = null;
        private string _observacion8 = null;
        private string _observacion9 = null;
        private string _TextoAviso = null;
        private string _LNA = null;
        private string _anexo = null;
        /// <summary>
        /// Independent of _EstadoMerc: setting one of the two does not change the other.
        /// </summary>
        private string _EstadoMercaderia = null;
        /// <summary>
        /// Independent of _estado, and each has its own property.
        /// </summary>
        private string _estado_proceso = null;
        /// <summary>
        /// Both lists are created empty with the object, so their getters return a non-null list
        /// unless a caller assigns null.
        /// </summary>
        private List<IdArticulo_Anexos> _IdArticulos_Anexos = new List<IdArticulo_Anexos>();
        private List<IDescripcion_Anexos_vista> _Descripciones_Anexos = new List<IDescripcion_Anexos_vista>();
        /// <summary>
        /// Holds a single annex id and text apart from the two lists above, and nothing here keeps
        /// them in sync.
        /// </summary>
        private string _idarticulo_anexo = null;
        private string _descripcion_anexo = null;
        #endregion
        #region Propiedades de la Entidad
        public string IdCatalogo {
		get { return _IdCatalogo;}
		set { _IdCatalogo = value;}
	    }
	    
	    public string IDARTICULO {
		get { return _IDARTICULO;}
		set { _IDARTICULO = value;}
	    }
	    
	    public string ncm {
		get { return _ncm;}
		set { _ncm = value;}
	    }
	    
	    public string IdUnidad {
		get { return _IdUnidad;}
		set { _IdUnidad = value;}
	    }
	    
	    /// <summary>
	    /// Quantity is a double, so fractional amounts are allowed and no range is enforced.
	    /// </summary>
	    public double Cantidad {
		get { return _Cantidad;}
		set { _Cantidad = value;}
	    }
	    
	    public double Preciounitario {
		get { return _Preciounitario;}
		set { _Preciounitario = value;}
	    }
	    
	    public string Estadistica {
		get { return _Estadistica;}
		set { _Estadistica = value;}
	    }
	    
	    public double valorrelacionestadistica {
		get { return _valorrelacionestadistica;}
		set { _valorrelacionestadistica = value;}
	    }
	    
	    public string IdPais {
		get { return _IdPais;}
		set { _IdPais = value;}
	    }
	    
	    /// <summary>
	    /// Reads only _EstadoMerc; EstadoMercaderia reads a different field.
	    /// </summary>
	    public string EstadoMerc {
		get { return _EstadoMerc;}
		set { _EstadoMerc = value;}
	    }
	    
	    public string Sufijos {
		get { return _Sufijos;}
		set { _Sufijos = value;}
	    }
	    
	    public string descripcion {
		get { return _descripcion;}
		set { _descripcion = value;}
	    }
	    
	    public string Biendeuso {
		get { return _Biendeuso;}
		set { _Biendeuso = value;}
	    }
	    
	    public string codprorrateo {
		get { return _codprorrateo;}
		set { _codprorrateo = value;}
	    }
	    
	    public string insumostemp {
		get { return _insumostemp;}
		set { _insumostemp = value;}
	    }
	    
	    public string insumosacons {
		get { return _insumosacons;}
		set { _insumosacons = value;}
	    }
	    
	    public string cancelaciones {
		get { return _cancelaciones;}
		set { _cancelaciones = value;}
	    }
	    
	    public string cancCantidad {
		get { return _cancCantidad;}
		set { _cancCantidad = value;}
	    }
	    
	    public string cancnroitem {
		get { return _cancnroitem;}
		set { _cancnroitem = value;}
	    }
	    
	    public string cancnrosubitem {
		get { return _cancnrosubitem;}
		set { _cancnrosubitem = value;}
	    }
	    
	    public string deresp {
		get { return _deresp;}
		set { _deresp = value;}
	    }
	    
	    public string valorderesp {
		get { return _valorderesp;}
		set { _valorderesp = value;}
	    }
	    
	    public string lapi {
		get { return _lapi;}
		set { _lapi = value;}
	    }
	    
	    /// <summary>
	    /// Stored unchanged, as FOB is, with no unit conversion.
	    /// </summary>
	    public double KGNETO {
		get { return _KGNETO;}
		set { _KGNETO = value;}
	    }
	    
	    public double FOB {
		get { return _FOB;}
		set { _FOB = value;}
	    }
	    
	    public string ITFILLER {
		get { return _ITFILLER;}
		set { _ITFILLER = value;}
	    }
	    
	    public string otros {
		get { return _otros;}
		set { _otros = value;}
	    }
	    
	    public string codigoean {
		get { return _codigoean;}
		set { _codigoean = value;}
	    }
	    
	    public double ArtKgUnitario {
		get { return _ArtKgUnitario;}
		set { _ArtKgUnitario = value;}
	    }
	    
	    public string ONCCACategoria {
		get { return _ONCCACategoria;}
		set { _ONCCACategoria = value;}
	    }
	    
	    public string ONCCACortes {
		get { return _ONCCACortes;}
		set { _ONCCACortes = value;}
	    }
	    
	    public string usuario {
		get { return _usuario;}
		set { _usuario = value;}
	    }
	    
	    /// <summary>
	    /// Assigning a value replaces the creation-time default held in _fecha.
	    /// </summary>
	    public DateTime fecha {
		get { return _fecha;}
		set { _fecha = value;}
	    }
	    
	    public string estado {
		get { return _estado;}
		set { _estado = value;}
	    }
	    
	    public string idpaisproc {
		get { return _idpaisproc;}
		set { _idpaisproc = value;}
	    }
	    
	    public string naladisa {
		get { return _naladisa;}
		set { _naladisa = value;}
	    }

        public string Descripcion_Maria
        {
            get { return _Descripcion_Maria; }
            set { _Descripcion_Maria = value; }
        }
        public string observacion1
        {
            get { return _observacion1; }
            set { _observacion1 = value; }
        }

        public string observacion2
        {
            get { return _observacion2; }
            set { _observacion2 = value; }
        }

        public string observacion3
        {
            get { return _observacion3; }
            set { _observacion3 = value; }
        }
        public string observacion4
        {
            get { return _observacion4; }
            set { _observacion4 = value; }
        }

        public string observacion5
        {
            get { return _observacion5; }
            set { _observacion5 = value; }
        }
        public string observacion6
        {
            get { return _observacion6; }
            set { _observacion6 = value; }
        }
        public string observacion7
        {
            get { return _observacion7; }
            set { _observacion7 = value; }
        }
        public string observacion8
        {
            get { return _observacion8; }
            set { _observacion8 = value; }
        }
        public string observacion9
        {
            get { return _observacion9; }
            set { _observacion9 = value; }
        }
        public string Idarticulo_anexo
        {
            get { return _idarticulo_anexo; }
            set { _idarticulo_anexo = value; }
        }
        public string Descripcion_anexo
        {
            get { return _descripcion_anexo; }
            set { _descripcion_anexo = value; }
        }
	    #endregion

        public string TextoAviso
        { 
            get { return _TextoAviso; }
            set { _TextoAviso = value; }
        }

        public string LNA
        {
            get { return _LNA; }
            set { _LNA = value; }
        }

        public string anexo
        {
            get { return _anexo; }
            set { _anexo = value; }
        }
        
        /// <summary>
        /// Backed by _EstadoMercaderia, not by _EstadoMerc, which sits behind EstadoMerc.
        /// </summary>
        public string EstadoMercaderia
        {
            get
            {
                return _EstadoMercaderia;
            }
            set
            {
                _EstadoMercaderia = value;
            }
        }
        public string Estado_proceso
        {
            get
            {
                return _estado_proceso;
            }
            set
            {
                _estado_proceso = value;
            }
        }
        /// <summary>
        /// The setter stores the given list reference as it is, so later changes made by the caller
        /// show up here, and assigning null makes the getter return null.
        /// </summary>
        public List<IDescripcion_Anexos_vista> Descripciones_Anexos
        {
            get
            {
                return _Descripciones_Anexos;
            }
            set
            {
                _Descripciones_Anexos = value;
            }
        }
        /// <summary>
        /// Has the same reference semantics as Descripciones_Anexos: the list object is shared, not
        /// copied.
        /// </summary>
        public List<IdArticulo_Anexos> IdArticulos_Anexos
        {
            get
            {
                return _IdArticulos_Anexos;
            }
            set
            {
                _IdArticulos_Anexos = value;
            }
        }
    
        #region ICarticulos_vista_resultado Members
        /// <summary>
        /// Holds the catalog-side tariff code for the result view, separate from the article's own
        /// ncm field, and starts null like _descripcion_catalogo.
        /// </summary>
        private string _ncm_catalogo;

        public string ncm_catalogo
        {
            get { return _ncm_catalogo; }
            set { _ncm_catalogo = value; }
        }

        private string _descripcion_catalogo;

        public string descripcion_catalogo
        {
            get { return _descripcion_catalogo; }
            set { _descripcion_catalogo = value; }
        }

        /// <summary>
        /// Defaults to false, so an article counts as not present in the catalog until something
        /// sets this field.
        /// </summary>
        private bool _Existe_en_Catalogo;

        public bool Existe_en_Catalogo
        {
            get { return _Existe_en_Catalogo; }
            set { _Existe_en_Catalogo = value; }
        }
        #endregion
        /// <summary>
        /// Declared outside the interface region, and like the other text fields it starts null.
        /// </summary>
        private string _MARCA;

        public string MARCA
        {
            get { return _MARCA; }
            set { _MARCA = value; }
        }
        
        

    }
}
