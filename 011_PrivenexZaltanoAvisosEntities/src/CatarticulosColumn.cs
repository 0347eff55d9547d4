using System;
using Privenex.ZaltanoAvisos.Entities;

namespace Privenex.ZaltanoAvisos.Entities
{
	#region CatarticulosColumn Enum

	/// <summary>
	/// Enumerate the Catarticulos columns.
	/// </summary>
	[Serializable]
	public enum CatarticulosColumn : int
	{
			///<summary>
			///Id Catalogo
			///</summary>
		[ColumnEnum("IdCatalogo", typeof(System.String), System.Data.DbType.String, true, false, false, 20)]
		[EnumTextValue("Id Catalogo")]
		IdCatalogo = 1,
			///<summary>
			///Idarticulo
			///</summary>
		[ColumnEnum("IDARTICULO", typeof(System.String), System.Data.DbType.String, true, false, false, 80)]
		[EnumTextValue("Idarticulo")]
		Idarticulo = 2,
			///<summary>
			///Ncm
			///</summary>
		[ColumnEnum("ncm", typeof(System.String), System.Data.DbType.String, false, false, true, 15)]
		[EnumTextValue("Ncm")]
		Ncm = 3,
			///<summary>
			///Id Unidad
			///</summary>
		[ColumnEnum("IdUnidad", typeof(System.String), System.Data.DbType.String, false, false, true, 2)]
		[EnumTextValue("Id Unidad")]
		IdUnidad = 4,
			///<summary>
			///Cantidad
			///</summary>
		[ColumnEnum("Cantidad", typeof(System.Double), System.Data.DbType.Double, false, false, true)]
		[EnumTextValue("Cantidad")]
		Cantidad = 5,
			///<summary>
			///Preciounitario
			///</summary>
		[ColumnEnum("Preciounitario", typeof(System.Double), System.Data.DbType.Double, false, false, true)]
		[EnumTextValue("Preciounitario")]
		Preciounitario = 6,
			///<summary>
			///Estadistica
			///</summary>
		[ColumnEnum("Estadistica", typeof(System.String), System.Data.DbType.String, false, false, true, 2)]
		[EnumTextValue("Estadistica")]
		Estadistica = 7,
			///<summary>
			///Valorrelacionestadistica
			///</summary>
		[ColumnEnum("valorrelacionestadistica", typeof(System.Double), System.Data.DbType.Double, false, false, true)]
		[EnumTextValue("Valorrelacionestadistica")]
		Valorrelacionestadistica = 8,
			///<summary>
			///Id Pais
			///</summary>
		[ColumnEnum("IdPais", typeof(System.String), System.Data.DbType.String, false, false, true, 3)]
		[EnumTextValue("Id Pais")]
		IdPais = 9,
			///<summary>
			///Estado Merc
			///</summary>
		[ColumnEnum("EstadoMerc", typeof(System.String), System.Data.DbType.String, false, false, true, 1)]
		[EnumTextValue("Estado Merc")]
		EstadoMerc = 10,
			///<summary>
			///Sufijos
			///</summary>
		[ColumnEnum("Sufijos", typeof(System.String), System.Data.DbType.String, false, false, true, 255)]
		[EnumTextValue("Sufijos")]
		Sufijos = 11,
			///<summary>
			///Descripcion
			///</summary>
		[ColumnEnum("descripcion", typeof(System.String), System.Data.DbType.String, false, false, true, 4000)]
		[EnumTextValue("Descripcion")]
		Descripcion = 12,
			///<summary>
			///Biendeuso
			///</summary>
		[ColumnEnum("Biendeuso", typeof(System.String), System.Data.DbType.String, false, false, true, 1)]
		[EnumTextValue("Biendeuso")]
		Biendeuso = 13,
			///<summary>
			///Codprorrateo
			///</summary>
		[ColumnEnum("codprorrateo", typeof(System.String), System.Data.DbType.String, false, false, true, 30)]
		[EnumTextValue("Codprorrateo")]
		Codprorrateo = 14,
			///<summary>
			///Insumostemp
			///</summary>
		[ColumnEnum("insumostemp", typeof(System.String), System.Data.DbType.String, false, false, true, 20)]
		[EnumTextValue("Insumostemp")]
		Insumostemp = 15,
			///<summary>
			///Insumosacons
			///</summary>
		[ColumnEnum("insumosacons", typeof(System.String), System.Data.DbType.String, false, false, true, 20)]
		[EnumTextValue("Insumosacons")]
		Insumosacons = 16,
			///<summary>
			///Cancelaciones
			///</summary>
		[ColumnEnum("cancelaciones", typeof(System.String), System.Data.DbType.String, false, false, true, 20)]
		[EnumTextValue("Cancelaciones")]
		Cancelaciones = 17,
			///<summary>
			///Canc Cantidad
			///</summary>
		[ColumnEnum("cancCantidad", typeof(System.String), System.Data.DbType.String, false, false, true, 10)]
		[EnumTextValue("Canc Cantidad")]
		CancCantidad = 18,
			///<summary>
			///Cancnroitem
			///</summary>
		[ColumnEnum("cancnroitem", typeof(System.String), System.Data.DbType.String, false, false, true, 15)]
		[EnumTextValue("Cancnroitem")]
		Cancnroitem = 19,
			///<summary>
			///Cancnrosubitem
			///</summary>
		[ColumnEnum("cancnrosubitem", typeof(System.String), System.Data.DbType.String, false, false, true, 15)]
		[EnumTextValue("Cancnrosubitem")]
		Cancnrosubitem = 20,
			///<summary>
			///Deresp
			///</summary>
		[ColumnEnum("deresp", typeof(System.String), System.Data.DbType.String, false, false, true, 50)]
		[EnumTextValue("Deresp")]
		Deresp = 21,
			///<summary>
			///Valorderesp
			///</summary>
		[ColumnEnum("valorderesp", typeof(System.String), System.Data.DbType.String, false, false, true, 50)]
		[EnumTextValue("Valorderesp")]
		Valorderesp = 22,
			///<summary>
			///Lapi
			///</summary>
		[ColumnEnum("lapi", typeof(System.String), System.Data.DbType.String, false, false, true, 1)]
		[EnumTextValue("Lapi")]
		Lapi = 23,
			///<summary>
			///Kgneto
			///</summary>
		[ColumnEnum("KGNETO", typeof(System.Double), System.Data.DbType.Double, false, false, true)]
		[EnumTextValue("Kgneto")]
		Kgneto = 24,
			///<summary>
			///Fob
			///</summary>
		[ColumnEnum("FOB", typeof(System.Double), System.Data.DbType.Double, false, false, true)]
		[EnumTextValue("Fob")]
		Fob = 25,
			///<summary>
			///Itfiller
			///</summary>
		[ColumnEnum("ITFILLER", typeof(System.String), System.Data.DbType.String, false, false, true, 15)]
		[EnumTextValue("Itfiller")]
		Itfiller = 26,
			///<summary>
			///Otros
			///</summary>
		[ColumnEnum("otros", typeof(System.String), System.Data.DbType.String, false, false, true, 1000)]
		[EnumTextValue("Otros")]
		Otros = 27,
			///<summary>
			///Codigoean
			///</summary>
		[ColumnEnum("codigoean", typeof(System.String), System.Data.DbType.String, false, false, true, 14)]
		[EnumTextValue("Codigoean")]
		Codigoean = 28,
			///<summary>
			///Art Kg Unitario
			///</summary>
		[ColumnEnum("ArtKgUnitario", typeof(System.Double), System.Data.DbType.Double, false, false, true)]
		[EnumTextValue("Art Kg Unitario")]
		ArtKgUnitario = 29,
			///<summary>
			///Oncca Categoria
			///</summary>
		[ColumnEnum("ONCCACategoria", typeof(System.String), System.Data.DbType.AnsiString, false, false, true, 7)]
		[EnumTextValue("Oncca Categoria")]
		OnccaCategoria = 30,
			///<summary>
			///Oncca Cortes
			///</summary>
		[ColumnEnum("ONCCACortes", typeof(System.String), System.Data.DbType.AnsiString, false, false, true, 7)]
		[EnumTextValue("Oncca Cortes")]
		OnccaCortes = 31,
			///<summary>
			///Usuario
			///</summary>
		[ColumnEnum("usuario", typeof(System.String), System.Data.DbType.AnsiString, false, false, true, 200)]
		[EnumTextValue("Usuario")]
		Usuario = 32,
			///<summary>
			///Fecha
			///</summary>
		[ColumnEnum("fecha", typeof(System.DateTime), System.Data.DbType.DateTime, false, false, true)]
		[EnumTextValue("Fecha")]
		Fecha = 33,
			///<summary>
			///Estado
			///</summary>
		[ColumnEnum("estado", typeof(System.String), System.Data.DbType.AnsiString, false, false, true, 20)]
		[EnumTextValue("Estado")]
		Estado = 34,
			///<summary>
			///Idpaisproc
			///</summary>
		[ColumnEnum("idpaisproc", typeof(System.String), System.Data.DbType.AnsiString, false, false, true, 4)]
		[EnumTextValue("Idpaisproc")]
		Idpaisproc = 35,
			///<summary>
			///Naladisa
			///</summary>
		[ColumnEnum("naladisa", typeof(System.String), System.Data.DbType.AnsiString, false, false, true, 10)]
		[EnumTextValue("Naladisa")]
		Naladisa = 36,
			///<summary>
			///Descripcion Maria
			///</summary>
		[ColumnEnum("Descripcion_Maria", typeof(System.String), System.Data.DbType.String, false, false, true, 400)]
		[EnumTextValue("Descripcion Maria")]
		DescripcionMaria = 37,
			///<summary>
			///Observacion1
			///</summary>
		[ColumnEnum("observacion1", typeof(System.String), System.Data.DbType.String, false, false, true, 4000)]
		[EnumTextValue("Observacion1")]
		Observacion1 = 38,
			///<summary>
			///Observacion2
			///</summary>
		[ColumnEnum("observacion2", typeof(System.String), System.Data.DbType.String, false, false, true, 4000)]
		[EnumTextValue("Observacion2")]
		Observacion2 = 39,
			///<summary>
			///Observacion3
			///</summary>
		[ColumnEnum("observacion3", typeof(System.String), System.Data.DbType.String, false, false, true, 4000)]
		[EnumTextValue("Observacion3")]
		Observacion3 = 40,
			///<summary>
			///Observacion4
			///</summary>
		[ColumnEnum("observacion4", typeof(System.String), System.Data.DbType.String, false, false, true, 4000)]
		[EnumTextValue("Observacion4")]
		Observacion4 = 41,
			///<summary>
			///Observacion5
			///</summary>
		[ColumnEnum("observacion5", typeof(System.String), System.Data.DbType.String, false, false, true, 4000)]
		[EnumTextValue("Observacion5")]
		Observacion5 = 42,
			///<summary>
			///Observacion6
			///</summary>
		[ColumnEnum("observacion6", typeof(System.String), System.Data.DbType.String, false, false, true, 4000)]
		[EnumTextValue("Observacion6")]
		Observacion6 = 43,
			///<summary>
			///Observacion7
			///</summary>
		[ColumnEnum("observacion7", typeof(System.String), System.Data.DbType.String, false, false, true, 4000)]
		[EnumTextValue("Observacion7")]
		Observacion7 = 44,
			///<summary>
			///Observacion8
			///</summary>
		[ColumnEnum("observacion8", typeof(System.String), System.Data.DbType.String, false, false, true, 4000)]
		[EnumTextValue("Observacion8")]
		Observacion8 = 45,
			///<summary>
			///Observacion9
			///</summary>
		[ColumnEnum("observacion9", typeof(System.String), System.Data.DbType.String, false, false, true, 4000)]
		[EnumTextValue("Observacion9")]
		Observacion9 = 46,
	}//End enum

	#endregion CatarticulosColumn Enum
	
}
