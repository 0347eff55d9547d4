/*
 * Describes one catalog by id, description and suffix, each through a plain property.
 */
namespace Privenex.CargaMasiva.Net.DAL.Entities
{
	/// <summary>
	/// Description of catalogo.
	/// </summary>
	public class catalogo
	{
		private string 	_idcatalogo	= null;
		private string 	_descripcion	= null;
		private string 	_sufijoAA	= null;
	
	    public string idcatalogo {
		get { return _idcatalogo;}
		set { _idcatalogo = value;}
	    }
	    
	    public string descripcion {
		get { return _descripcion;}
		set { _descripcion = value;}
	    }
	    
	    public string sufijoAA {
		get { return _sufijoAA;}
		set { _sufijoAA = value;}
	    }

	    public override string ToString()
	    {
		// String concatenation treats null as empty, so with idcatalogo "A1" and no description
		// this returns "A1 - ".
		return idcatalogo + " - " + descripcion;
	    }

	}
	
}
