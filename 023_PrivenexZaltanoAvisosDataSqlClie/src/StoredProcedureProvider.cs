using System;
using System.Collections.Generic;
using System.Data.Common;
using System.IO;
using System.Text;
using System.Text.RegularExpressions;
using Microsoft.Practices.EnterpriseLibrary.Data;
using Privenex.ZaltanoAvisos.Entities;

namespace Privenex.ZaltanoAvisos.Data.SqlClient
{
	/// <summary>
	/// Builds the providers' commands: a call of the stored procedure, or (UseStoredProcedure
	/// false) the body of that same procedure as text, read from the db/ script built into this
	/// assembly; and the dynamic Find's SELECT.
	/// </summary>
	public static class StoredProcedureProvider
	{
		private static readonly Dictionary<string, string> bodies = new Dictionary<string, string>();

		public static DbCommand GetCommandWrapper(Database database, string commandName, bool useStoredProcedure)
		{
			return useStoredProcedure ? database.GetStoredProcCommand(commandName) : database.GetSqlStringCommand(GetProcedureBody(commandName));
		}

		/// <summary>The statements of a procedure: what its script holds after the AS that ends the header.</summary>
		public static string GetProcedureBody(string commandName)
		{
			string name = commandName.StartsWith("dbo.") ? commandName.Substring(4) : commandName;
			lock (bodies)
			{
				string body;
				if (!bodies.TryGetValue(name, out body))
				{
					Stream stream = typeof(StoredProcedureProvider).Assembly.GetManifestResourceStream(name);
					if (stream == null)
						throw new ArgumentException("No script for the procedure " + commandName);
					string script;
					using (StreamReader reader = new StreamReader(stream))
						script = reader.ReadToEnd();
					Match header = Regex.Match(script, @"^\s*AS\s*$", RegexOptions.Multiline | RegexOptions.IgnoreCase);
					body = Regex.Split(script.Substring(header.Index + header.Length), @"^\s*GO\s*$", RegexOptions.Multiline | RegexOptions.IgnoreCase)[0].Trim();
					bodies[name] = body;
				}
				return body;
			}
		}

		/// <summary>
		/// SELECT of the enum's columns from the table the command names ("dbo.Avisos_Find_Dynamic":
		/// Avisos), filtered by the parameters' expression, ordered, and paged when pageLength is
		/// less than int.MaxValue (start is then the page index).
		/// </summary>
		public static DbCommand GetCommandWrapper(Database database, string commandName, Type columnEnum, SqlFilterParameterCollection parameters, string orderBy, int start, int pageLength)
		{
			string table = commandName.Substring(commandName.IndexOf('.') + 1);
			table = table.Substring(0, table.LastIndexOf("_Find_Dynamic", StringComparison.Ordinal));
			StringBuilder sql = new StringBuilder("SELECT ");
			string first = null;
			foreach (Enum column in Enum.GetValues(columnEnum))
			{
				string name = ((ColumnEnumAttribute)Attribute.GetCustomAttribute(columnEnum.GetField(column.ToString()), typeof(ColumnEnumAttribute))).Name;
				sql.Append(first == null ? "" : ", ").Append('[').Append(name).Append(']');
				first = first ?? "[" + name + "]";
			}
			sql.Append(" FROM [").Append(table).Append(']');
			if (!string.IsNullOrEmpty(parameters.FilterExpression))
				sql.Append(" WHERE ").Append(parameters.FilterExpression);
			if (!string.IsNullOrEmpty(orderBy) || pageLength < int.MaxValue)
				sql.Append(" ORDER BY ").Append(string.IsNullOrEmpty(orderBy) ? first : orderBy);
			if (pageLength < int.MaxValue)
				sql.Append(" OFFSET ").Append((long)start * pageLength).Append(" ROWS FETCH NEXT ").Append(pageLength).Append(" ROWS ONLY");
			return database.GetSqlStringCommand(sql.ToString());
		}
	}

	public static class SqlUtil
	{
		/// <summary>The temporary table name a paged procedure may use; text mode makes it unique per call.</summary>
		public const string PAGE_INDEX = "#PageIndex";
	}
}
