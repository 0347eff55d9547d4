/*
 * Gives the AvisosTextos table its SQL Server operations. Each public method builds a command
 * through StoredProcedureProvider, binds its parameters and runs it through NonQuery or Read.
 * Those helpers pass the command to Utility on the transaction manager when one is given, and on a
 * fresh SqlDatabase otherwise. Reads go into a TList through Fill, with a total count taken from a
 * second result set when the command returns one. Writes report whether the affected-row count was
 * nonzero, then call AcceptChanges on the entity and, with entity tracking on, stop tracking its
 * key.
 */
using System;
using System.Data;
using System.Data.Common;
using Microsoft.Practices.EnterpriseLibrary.Data;
using Microsoft.Practices.EnterpriseLibrary.Data.Sql;
using Privenex.ZaltanoAvisos.Data.Bases;
using Privenex.ZaltanoAvisos.Entities;

namespace Privenex.ZaltanoAvisos.Data.SqlClient
{
	/// <summary>
	/// The SQL Server AvisosTextos provider, as its Avisos twin: each operation runs its
	/// dbo.AvisosTextos_* procedure (or its text) on its own connection or in the manager's
	/// transaction.
	/// </summary>
	public abstract class SqlAvisosTextosProviderBase : AvisosTextosProviderBase
	{
		/// <summary>
		/// Used to build a new SqlDatabase in each operation; no connection is held between calls.
		/// </summary>
		private readonly string _connectionString;
		/// <summary>
		/// Decides, in every call to StoredProcedureProvider.GetCommandWrapper, whether the command
		/// calls the procedure by name or runs its body as text.
		/// </summary>
		private readonly bool _useStoredProcedure;

		public SqlAvisosTextosProviderBase(string connectionString, bool useStoredProcedure, string providerInvariantName)
		{
			_connectionString = connectionString;
			_useStoredProcedure = useStoredProcedure;
		}

		/// <summary>
		/// A null manager runs the command on database; a non-null one hands it to the manager, and
		/// database is then not used.
		/// </summary>
		private static int NonQuery(TransactionManager transactionManager, Database database, DbCommand command)
		{
			return transactionManager != null ? Utility.ExecuteNonQuery(transactionManager, command) : Utility.ExecuteNonQuery(database, command);
		}

		/// <summary>Reads the command's rows from start (at most pageLength); count from a second result, else -1.</summary>
		private static TList<AvisosTextos> Read(TransactionManager transactionManager, Database database, DbCommand command, int start, int pageLength, out int count)
		{
			TList<AvisosTextos> rows = new TList<AvisosTextos>();
			using (IDataReader reader = transactionManager != null ? Utility.ExecuteReader(transactionManager, command) : Utility.ExecuteReader(database, command))
			{
				Fill(reader, rows, start, pageLength);
				// Fill consumes the first result set; NextResult then moves to a second one, and
				// the first column of its first row is the total. For example, rows followed by
				// SELECT 42 give count 42, while a command with one result set gives -1.
				count = reader.NextResult() && reader.Read() ? reader.GetInt32(0) : -1;
			}
			return rows;
		}

		public override bool Delete(TransactionManager transactionManager, int _id)
		{
			SqlDatabase database = new SqlDatabase(_connectionString);
			DbCommand commandWrapper = StoredProcedureProvider.GetCommandWrapper(database, "dbo.AvisosTextos_Delete", _useStoredProcedure);
			database.AddInParameter(commandWrapper, "@Id", DbType.Int32, _id);
			int results = NonQuery(transactionManager, database, commandWrapper);
			// The key is built from the id alone, so tracking stops even when no row was deleted.
			if (DataRepository.Provider.EnableEntityTracking)
				EntityManager.StopTracking(EntityLocator.ConstructKeyFromPkItems(typeof(AvisosTextos), _id));
			// Convert.ToBoolean gives true for any nonzero count, so -1, which SQL Server reports
			// under SET NOCOUNT ON, also counts as success.
			return Convert.ToBoolean(results);
		}

		/// <summary>Find by "id = 1 AND texto = 'x'" (or OR): the parser lower-cases the values, as the twins do.</summary>
		public override TList<AvisosTextos> Find(TransactionManager transactionManager, string whereClause, int start, int pageLength, out int count)
		{
			// Set first so that the early return for a clause holding ';' still leaves count at
			// -1.
			count = -1;
			if (whereClause.IndexOf(";") > -1)
				return new TList<AvisosTextos>();
			SqlDatabase database = new SqlDatabase(_connectionString);
			DbCommand commandWrapper = StoredProcedureProvider.GetCommandWrapper(database, "dbo.AvisosTextos_Find", _useStoredProcedure);
			// Any " OR ", upper-case and spaced, switches the whole search to OR, even when other
			// parts are joined with AND.
			database.AddInParameter(commandWrapper, "@SearchUsingOR", DbType.Boolean, whereClause.IndexOf(" OR ") > 0);
			// Both columns start as DBNull, so a clause naming only one column leaves the other
			// NULL.
			database.AddInParameter(commandWrapper, "@Id", DbType.Int32, DBNull.Value);
			database.AddInParameter(commandWrapper, "@Texto", DbType.String, DBNull.Value);
			// Trace: "id = 1 AND texto = 'Abc'" splits into "id = 1" and "texto = 'abc'". The id
			// part loses "id", spaces, '=' and quotes to give "1", and the texto part gives "abc".
			// Separators match only in upper case with spaces around them, and a repeated column
			// overwrites its earlier value.
			foreach (string clause in whereClause.Replace(" AND ", "|").Replace(" OR ", "|").ToLower().Split('|'))
			{
				string part = clause.Trim();
				if (part.StartsWith("id ") || part.StartsWith("id="))
					database.SetParameterValue(commandWrapper, "@Id", part.Remove(0, 2).Trim().TrimStart('=').Trim().Trim('\''));
				else if (part.StartsWith("texto ") || part.StartsWith("texto="))
					database.SetParameterValue(commandWrapper, "@Texto", part.Remove(0, 5).Trim().TrimStart('=').Trim().Trim('\''));
				else
					throw new ArgumentException("Unable to use this part of the where clause in this version of Find: " + clause);
			}
			return Read(transactionManager, database, commandWrapper, start, pageLength, out count);
		}

		public override TList<AvisosTextos> Find(TransactionManager transactionManager, IFilterParameterCollection parameters, string orderBy, int start, int pageLength, out int count)
		{
			// Null parameters give an empty collection, so the SELECT gets no WHERE.
			SqlFilterParameterCollection sqlParams = parameters == null ? new SqlFilterParameterCollection() : parameters.GetParameters();
			SqlDatabase database = new SqlDatabase(_connectionString);
			// The paging goes into the SQL here, with start as a page index, so Read below takes
			// every returned row from 0.
			DbCommand commandWrapper = StoredProcedureProvider.GetCommandWrapper(database, "dbo.AvisosTextos_Find_Dynamic", typeof(AvisosTextosColumn), sqlParams, orderBy, start, pageLength);
			foreach (SqlFilterParameter param in sqlParams)
				database.AddInParameter(commandWrapper, param.Name, param.DbType, param.GetValue());
			TList<AvisosTextos> rows = Read(transactionManager, database, commandWrapper, 0, int.MaxValue, out count);
			// The dynamic SELECT has one result set, so count becomes the number of rows on this
			// page, not the table total.
			if (count < 0)
				count = rows.Count;
			return rows;
		}

		public override TList<AvisosTextos> GetAll(TransactionManager transactionManager, int start, int pageLength, out int count)
		{
			SqlDatabase database = new SqlDatabase(_connectionString);
			DbCommand commandWrapper = StoredProcedureProvider.GetCommandWrapper(database, "dbo.AvisosTextos_Get_List", _useStoredProcedure);
			return Read(transactionManager, database, commandWrapper, start, pageLength, out count);
		}

		public override TList<AvisosTextos> GetPaged(TransactionManager transactionManager, string whereClause, string orderBy, int start, int pageLength, out int count)
		{
			SqlDatabase database = new SqlDatabase(_connectionString);
			DbCommand commandWrapper = StoredProcedureProvider.GetCommandWrapper(database, "dbo.AvisosTextos_GetPaged", _useStoredProcedure);
			database.AddInParameter(commandWrapper, "@WhereClause", DbType.String, whereClause);
			database.AddInParameter(commandWrapper, "@OrderBy", DbType.String, orderBy);
			// The procedure does the paging from a page index and size, so Read keeps all the rows
			// it returns.
			database.AddInParameter(commandWrapper, "@PageIndex", DbType.Int32, start);
			database.AddInParameter(commandWrapper, "@PageSize", DbType.Int32, pageLength);
			TList<AvisosTextos> rows = Read(transactionManager, database, commandWrapper, 0, int.MaxValue, out count);
			if (count < 0)
				count = rows.Count;
			return rows;
		}

		public override AvisosTextos GetById(TransactionManager transactionManager, int _id, int start, int pageLength, out int count)
		{
			SqlDatabase database = new SqlDatabase(_connectionString);
			DbCommand commandWrapper = StoredProcedureProvider.GetCommandWrapper(database, "dbo.AvisosTextos_GetById", _useStoredProcedure);
			database.AddInParameter(commandWrapper, "@Id", DbType.Int32, _id);
			TList<AvisosTextos> rows = Read(transactionManager, database, commandWrapper, start, pageLength, out count);
			// start and pageLength still apply to the result; more than one row for an id is an
			// error rather than a choice of the first.
			if (rows.Count > 1)
				throw new DataException("Cannot find the unique instance of the class.");
			return rows.Count == 1 ? rows[0] : null;
		}

		/// <summary>Inserts the Added entities of the list, one by one.</summary>
		public override void BulkInsert(TransactionManager transactionManager, TList<AvisosTextos> entities)
		{
			// Only Added entities are inserted, each with its own command; a shared manager runs
			// them all in its transaction.
			foreach (AvisosTextos entity in entities)
				if (entity.EntityState == EntityState.Added)
					Insert(transactionManager, entity);
		}

		/// <summary>Inserts the text; its new identity becomes the entity's Id.</summary>
		public override bool Insert(TransactionManager transactionManager, AvisosTextos entity)
		{
			SqlDatabase database = new SqlDatabase(_connectionString);
			DbCommand commandWrapper = StoredProcedureProvider.GetCommandWrapper(database, "dbo.AvisosTextos_Insert", _useStoredProcedure);
			database.AddOutParameter(commandWrapper, "@Id", DbType.Int32, 4);
			database.AddInParameter(commandWrapper, "@Texto", DbType.String, entity.Texto);
			int results = NonQuery(transactionManager, database, commandWrapper);
			// The output @Id can be read only after the command has run; an identity of 57 becomes
			// entity.Id 57 before AcceptChanges.
			entity.Id = Convert.ToInt32(database.GetParameterValue(commandWrapper, "@Id"));
			entity.AcceptChanges();
			return Convert.ToBoolean(results);
		}

		public override bool Update(TransactionManager transactionManager, AvisosTextos entity)
		{
			SqlDatabase database = new SqlDatabase(_connectionString);
			DbCommand commandWrapper = StoredProcedureProvider.GetCommandWrapper(database, "dbo.AvisosTextos_Update", _useStoredProcedure);
			database.AddInParameter(commandWrapper, "@Id", DbType.Int32, entity.Id);
			database.AddInParameter(commandWrapper, "@Texto", DbType.String, entity.Texto);
			int results = NonQuery(transactionManager, database, commandWrapper);
			// Tracking of the entity's key stops whatever the row count.
			if (DataRepository.Provider.EnableEntityTracking)
				EntityManager.StopTracking(entity.EntityTrackingKey);
			entity.AcceptChanges();
			return Convert.ToBoolean(results);
		}
	}
}
