using System;
using System.Data;

namespace Privenex.ZaltanoAvisos.Entities
{
	/// <summary>The database column behind a member of a column enum: its name (what the providers read).</summary>
	[AttributeUsage(AttributeTargets.Field)]
	public sealed class ColumnEnumAttribute : Attribute
	{
		public ColumnEnumAttribute(string name, Type systemType, DbType dbType, bool isPrimaryKey, bool isIdentity, bool allowDbNull, int length)
		{
			Name = name;
		}

		public ColumnEnumAttribute(string name, Type systemType, DbType dbType, bool isPrimaryKey, bool isIdentity, bool allowDbNull)
			: this(name, systemType, dbType, isPrimaryKey, isIdentity, allowDbNull, -1) { }

		public string Name { get; private set; }
	}

	/// <summary>The display text of an enum member (the generated enums name it; nothing reads it).</summary>
	[AttributeUsage(AttributeTargets.Field)]
	public sealed class EnumTextValueAttribute : Attribute
	{
		public EnumTextValueAttribute(string text)
		{
		}
	}
}
