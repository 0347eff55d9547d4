using System;
using Privenex.ZaltanoAvisos.Entities;

namespace Privenex.ZaltanoAvisos.Entities
{
	#region AvisosTextosColumn Enum

	/// <summary>
	/// Enumerate the AvisosTextos columns.
	/// </summary>
	[Serializable]
	public enum AvisosTextosColumn : int
	{
		[ColumnEnum("id", typeof(System.Int32), System.Data.DbType.Int32, true, true, false)]
		[EnumTextValue("Id")]
		Id = 1,
		[ColumnEnum("texto", typeof(System.String), System.Data.DbType.String, false, false, true, 2000)]
		[EnumTextValue("Texto")]
		Texto = 2,
	}//End enum

	#endregion AvisosTextosColumn Enum
}
