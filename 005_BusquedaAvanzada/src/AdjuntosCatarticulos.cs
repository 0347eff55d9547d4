/*
 * Holds one attachment row for a catalog article: a numeric ID, catalog and article keys, a file
 * name, a description and the raw file bytes. Each property reads and writes its own field, with
 * no validation.
 */
namespace Privenex.CargaMasiva.Net.DAL.Entities
{
	/// <summary>
	/// Description of AdjuntosCatarticulos.
	/// </summary>
	public class AdjuntosCatarticulos
	{
		private int 	_ID = 0;
	    private string   _IdCatalogo	= null;
	    private string   _IDARTICULO	= null;
	    private string   _ArchivoNombre	= null;
	    private string   _Descripcion	= null;
	    private byte[]   _ArchivoBinario = null;
	
	    public int ID {
		get { return _ID;}
		set { _ID = value;}
	    }
	    
	    public string IdCatalogo {
		get { return _IdCatalogo;}
		set { _IdCatalogo = value;}
	    }
	    
	    public string IDARTICULO {
		get { return _IDARTICULO;}
		set { _IDARTICULO = value;}
	    }
	    
	    public string ArchivoNombre {
		get { return _ArchivoNombre;}
		set { _ArchivoNombre = value;}
	    }
	    
	    public string Descripcion {
		get { return _Descripcion;}
		set { _Descripcion = value;}
	    }
	    
	    /// <summary>
	    /// Returns and stores the array reference itself, so a change to the bytes through either
	    /// side changes what this object holds.
	    /// </summary>
	    public byte[] ArchivoBinario {
		get { return _ArchivoBinario;}
		set { _ArchivoBinario = value;}
	    }
	    

	}
	
}
