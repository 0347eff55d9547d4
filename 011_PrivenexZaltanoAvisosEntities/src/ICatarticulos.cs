using System;

namespace Privenex.ZaltanoAvisos.Entities
{
	/// <summary>
	/// Represent a strongly typed entity <see cref="ICatarticulos"/> business entity.
	///</summary>
	public partial interface ICatarticulos
	{
		#region Properties

			
		///<summary>
		///	The idCatalogo of the entity.
		///</summary>
		string IdCatalogo
		{
			// Maps to the 20-character IdCatalogo column; with Idarticulo it is the only member
			// paired with an Original property.
			get;
			set;
		}
		
		///<summary>
		///	The original idCatalogo of the entity.
		///</summary>
		string OriginalIdCatalogo
		{
			// Not tied to IdCatalogo by this contract; implementations decide when the two are
			// brought into step.
			get;
			set;
		}
		
		///<summary>
		///	The idarticulo of the entity.
		///</summary>
		string Idarticulo
		{
			// Maps to IDARTICULO, up to 80 characters.
			get;
			set;
		}
		
		///<summary>
		///	The original idarticulo of the entity.
		///</summary>
		string OriginalIdarticulo
		{
			get;
			set;
		}
		
			
		///<summary>
		///	The ncm of the entity.
		///</summary>
		string Ncm
		{
			// Column ncm holds at most 15 characters.
			get;
			set;
		}
			
		///<summary>
		///	The idUnidad of the entity.
		///</summary>
		string IdUnidad
		{
			// Two characters at most.
			get;
			set;
		}
			
		///<summary>
		///	The cantidad of the entity.
		///</summary>
		double? Cantidad
		{
			// Nullable double: null and 0 are distinct and must stay so when mapped.
			get;
			set;
		}
			
		///<summary>
		///	The preciounitario of the entity.
		///</summary>
		double? Preciounitario
		{
			get;
			set;
		}
			
		///<summary>
		///	The estadistica of the entity.
		///</summary>
		string Estadistica
		{
			get;
			set;
		}
			
		///<summary>
		///	The valorrelacionestadistica of the entity.
		///</summary>
		double? Valorrelacionestadistica
		{
			get;
			set;
		}
			
		///<summary>
		///	The idPais of the entity.
		///</summary>
		string IdPais
		{
			// Three characters; Idpaisproc allows four and is stored as AnsiString.
			get;
			set;
		}
			
		///<summary>
		///	The estadoMerc of the entity.
		///</summary>
		string EstadoMerc
		{
			// Single character, as are Biendeuso and Lapi.
			get;
			set;
		}
			
		///<summary>
		///	The sufijos of the entity.
		///</summary>
		string Sufijos
		{
			get;
			set;
		}
			
		///<summary>
		///	The descripcion of the entity.
		///</summary>
		string Descripcion
		{
			// Up to 4000 characters.
			get;
			set;
		}
			
		///<summary>
		///	The biendeuso of the entity.
		///</summary>
		string Biendeuso
		{
			get;
			set;
		}
			
		///<summary>
		///	The codprorrateo of the entity.
		///</summary>
		string Codprorrateo
		{
			get;
			set;
		}
			
		///<summary>
		///	The insumostemp of the entity.
		///</summary>
		string Insumostemp
		{
			get;
			set;
		}
			
		///<summary>
		///	The insumosacons of the entity.
		///</summary>
		string Insumosacons
		{
			get;
			set;
		}
			
		///<summary>
		///	The cancelaciones of the entity.
		///</summary>
		string Cancelaciones
		{
			get;
			set;
		}
			
		///<summary>
		///	The cancCantidad of the entity.
		///</summary>
		string CancCantidad
		{
			// Text of up to 10 characters, unlike the double-typed Cantidad.
			get;
			set;
		}
			
		///<summary>
		///	The cancnroitem of the entity.
		///</summary>
		string Cancnroitem
		{
			get;
			set;
		}
			
		///<summary>
		///	The cancnrosubitem of the entity.
		///</summary>
		string Cancnrosubitem
		{
			get;
			set;
		}
			
		///<summary>
		///	The deresp of the entity.
		///</summary>
		string Deresp
		{
			get;
			set;
		}
			
		///<summary>
		///	The valorderesp of the entity.
		///</summary>
		string Valorderesp
		{
			get;
			set;
		}
			
		///<summary>
		///	The lapi of the entity.
		///</summary>
		string Lapi
		{
			get;
			set;
		}
			
		///<summary>
		///	The kgneto of the entity.
		///</summary>
		double? Kgneto
		{
			// Kgneto, Fob and ArtKgUnitario are nullable doubles like Cantidad.
			get;
			set;
		}
			
		///<summary>
		///	The fob of the entity.
		///</summary>
		double? Fob
		{
			get;
			set;
		}
			
		///<summary>
		///	The itfiller of the entity.
		///</summary>
		string Itfiller
		{
			get;
			set;
		}
			
		///<summary>
		///	The otros of the entity.
		///</summary>
		string Otros
		{
			get;
			set;
		}
			
		///<summary>
		///	The codigoean of the entity.
		///</summary>
		string Codigoean
		{
			get;
			set;
		}
			
		///<summary>
		///	The artKgUnitario of the entity.
		///</summary>
		double? ArtKgUnitario
		{
			get;
			set;
		}
			
		///<summary>
		///	The onccaCategoria of the entity.
		///</summary>
		string OnccaCategoria
		{
			// AnsiString of 7 characters, so characters outside the code page may not survive
			// storage; OnccaCortes is the same.
			get;
			set;
		}
			
		///<summary>
		///	The onccaCortes of the entity.
		///</summary>
		string OnccaCortes
		{
			get;
			set;
		}
			
		///<summary>
		///	The usuario of the entity.
		///</summary>
		string Usuario
		{
			// AnsiString, 200 characters.
			get;
			set;
		}
			
		///<summary>
		///	The fecha of the entity.
		///</summary>
		DateTime? Fecha
		{
			// Nullable: null means no date is stored.
			get;
			set;
		}
			
		///<summary>
		///	The estado of the entity.
		///</summary>
		string Estado
		{
			get;
			set;
		}
			
		///<summary>
		///	The idpaisproc of the entity.
		///</summary>
		string Idpaisproc
		{
			get;
			set;
		}
			
		///<summary>
		///	The naladisa of the entity.
		///</summary>
		string Naladisa
		{
			get;
			set;
		}
			
		///<summary>
		///	The descripcionMaria of the entity.
		///</summary>
		string DescripcionMaria
		{
			// Maps to Descripcion_Maria, with the underscore, up to 400 characters.
			get;
			set;
		}
			
		///<summary>
		///	The observacion1 of the entity.
		///</summary>
		string Observacion1
		{
			// Observacion1 to Observacion9 each map to a 4000-character Unicode column.
			get;
			set;
		}
			
		///<summary>
		///	The observacion2 of the entity.
		///</summary>
		string Observacion2
		{
			get;
			set;
		}
			
		///<summary>
		///	The observacion3 of the entity.
		///</summary>
		string Observacion3
		{
			get;
			set;
		}
			
		///<summary>
		///	The observacion4 of the entity.
		///</summary>
		string Observacion4
		{
			get;
			set;
		}
			
		///<summary>
		///	The observacion5 of the entity.
		///</summary>
		string Observacion5
		{
			get;
			set;
		}
			
		///<summary>
		///	The observacion6 of the entity.
		///</summary>
		string Observacion6
		{
			get;
			set;
		}
			
		///<summary>
		///	The observacion7 of the entity.
		///</summary>
		string Observacion7
		{
			get;
			set;
		}
			
		///<summary>
		///	The observacion8 of the entity.
		///</summary>
		string Observacion8
		{
			get;
			set;
		}
			
		///<summary>
		///	The observacion9 of the entity.
		///</summary>
		string Observacion9
		{
			get;
			set;
		}
		#endregion Properties
	
		#region Methods
		/// <summary>
		/// Creates a new object that is a copy of the current instance.
		/// </summary>
		/// <returns>
		/// A new object that is a copy of this instance.
		/// </returns>
		object Clone();
		#endregion
	}//End interface
}//End namespace
