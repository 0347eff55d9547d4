using System;
using System.Data;

namespace Privenex.ZaltanoAvisos.Entities
{
	/// <summary>Describes the database column behind a member of a column enum.</summary>
	[AttributeUsage(AttributeTargets.Field)]
	public sealed class ColumnEnumAttribute : Attribute
	{
		public ColumnEnumAttribute(string name, Type systemType, DbType dbType, bool isPrimaryKey, bool isIdentity, bool allowDbNull, int length)
		{
			Name = name; SystemType = systemType; DbType = dbType;
			IsPrimaryKey = isPrimaryKey; IsIdentity = isIdentity; AllowDbNull = allowDbNull; Length = length;
		}

		public ColumnEnumAttribute(string name, Type systemType, DbType dbType, bool isPrimaryKey, bool isIdentity, bool allowDbNull)
			: this(name, systemType, dbType, isPrimaryKey, isIdentity, allowDbNull, -1) { }

		public string Name { get; private set; }
		public Type SystemType { get; private set; }
		public DbType DbType { get; private set; }
		public bool IsPrimaryKey { get; private set; }
		public bool IsIdentity { get; private set; }
		public bool AllowDbNull { get; private set; }
		public int Length { get; private set; }
	}

	/// <summary>The display text of an enum member.</summary>
	[AttributeUsage(AttributeTargets.Field)]
	public sealed class EnumTextValueAttribute : Attribute
	{
		public EnumTextValueAttribute(string text)
		{
			Text = text;
		}

		public string Text { get; private set; }
	}
}
