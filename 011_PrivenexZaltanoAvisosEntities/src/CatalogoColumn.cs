using System;
using Privenex.ZaltanoAvisos.Entities;

namespace Privenex.ZaltanoAvisos.Entities
{
	#region CatalogoColumn Enum

	/// <summary>
	/// Enumerate the Catalogo columns.
	/// </summary>
	[Serializable]
	public enum CatalogoColumn : int
	{
		[ColumnEnum("idcatalogo", typeof(System.String), System.Data.DbType.String, true, false, false, 20)]
		[EnumTextValue("Idcatalogo")]
		Idcatalogo = 1,
		[ColumnEnum("descripcion", typeof(System.String), System.Data.DbType.String, false, false, true, 100)]
		[EnumTextValue("Descripcion")]
		Descripcion = 2,
		[ColumnEnum("sufijoAA", typeof(System.String), System.Data.DbType.AnsiString, false, false, true, 20)]
		[EnumTextValue("Sufijo Aa")]
		SufijoAa = 3,
	}//End enum

	#endregion CatalogoColumn Enum
}
