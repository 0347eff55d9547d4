using System;
using System.Collections.Generic;
using System.Data;

namespace Privenex.ZaltanoAvisos.Data
{
	/// <summary>The filter of a dynamic Find: its WHERE text and the parameters the text names.</summary>
	public interface IFilterParameterCollection
	{
		SqlFilterParameterCollection GetParameters();
	}

	/// <summary>One named, typed value of a dynamic filter.</summary>
	public class SqlFilterParameter
	{
		public SqlFilterParameter(string name, DbType dbType, object value)
		{
			Name = name;
			DbType = dbType;
			Value = value;
		}

		public string Name { get; private set; }
		public DbType DbType { get; private set; }
		public object Value { get; set; }

		public object GetValue()
		{
			return Value ?? DBNull.Value;
		}
	}

	/// <summary>
	/// The parameters of a dynamic Find and the WHERE text over them (FilterExpression, empty for
	/// every row).
	/// </summary>
	public class SqlFilterParameterCollection : List<SqlFilterParameter>, IFilterParameterCollection
	{
		public string FilterExpression { get; set; } = string.Empty;

		public SqlFilterParameterCollection GetParameters()
		{
			return this;
		}
	}
}
