using System;
using Privenex.ZaltanoAvisos.Entities;

namespace Privenex.ZaltanoAvisos.Entities
{
	#region AvisosColumn Enum

	/// <summary>
	/// Enumerate the Avisos columns.
	/// </summary>
	[Serializable]
	public enum AvisosColumn : int
	{
		[ColumnEnum("id", typeof(System.Int32), System.Data.DbType.Int32, true, true, false)]
		[EnumTextValue("Id")]
		Id = 1,
		[ColumnEnum("catalogo", typeof(System.String), System.Data.DbType.AnsiString, false, false, true, 20)]
		[EnumTextValue("Catalogo")]
		Catalogo = 2,
		[ColumnEnum("articulo", typeof(System.String), System.Data.DbType.AnsiString, false, false, true, 80)]
		[EnumTextValue("Articulo")]
		Articulo = 3,
		[ColumnEnum("ncm", typeof(System.String), System.Data.DbType.AnsiString, false, false, true, 15)]
		[EnumTextValue("Ncm")]
		Ncm = 4,
		[ColumnEnum("paisorigen", typeof(System.String), System.Data.DbType.AnsiString, false, false, true, 5)]
		[EnumTextValue("Paisorigen")]
		Paisorigen = 5,
		[ColumnEnum("idAvisosTextos", typeof(System.Int32), System.Data.DbType.Int32, false, false, true)]
		[EnumTextValue("Id Avisos Textos")]
		IdAvisosTextos = 6,
	}//End enum

	#endregion AvisosColumn Enum
}
