#region Using directives

using System;	
using System.Data;	
using System.Data.Common;
using System.Data.SqlClient;	
using System.Xml.Serialization;
using Microsoft.Practices.EnterpriseLibrary.Data;
using Microsoft.Practices.EnterpriseLibrary.Data.Sql;
using Privenex.ZaltanoAvisos.Data;	
using Privenex.ZaltanoAvisos.Data.Bases;	
using Privenex.ZaltanoAvisos.Entities;
using System.Collections.Generic;

#endregion

namespace Privenex.ZaltanoAvisos.Data.SqlClient
{	
	/// <summary>
	/// This class is the base class for any <see cref="CatalogoProviderBase"/> implementation.
	/// </summary>
	public abstract class SqlCatalogoProviderBase : CatalogoProviderBase
	{
		#region Private Members
	
		private string _connectionString;
		private bool _useStoredProcedure;
		private string _providerInvariantName;
		
		#endregion Private Members
	
		#region Constructors
	
		/// <summary>
		/// Initializes a new instance of the <see cref="SqlCatalogoProviderBase"/> class.
		/// </summary>
		public SqlCatalogoProviderBase() : base() {}
		
		
		/// <summary>
		/// Initializes a new instance of the <see cref="SqlCatalogoProviderBase"/> class.
		/// </summary>
		/// <param name="connectionString">The connection string.</param>
		/// <param name="useStoredProcedure">if set to <c>true</c>.</param>
		/// <param name="providerInvariantName">Name of the provider invariant.</param>
		public SqlCatalogoProviderBase(string connectionString, bool useStoredProcedure, string providerInvariantName) : base()
		{
			_connectionString = connectionString;
			_useStoredProcedure = useStoredProcedure;
			_providerInvariantName = providerInvariantName;
		}

		#endregion Constructors

		#region Properties

		/// <summary>
		/// Gets or sets the connection string.
		/// </summary>
		/// <value>The connection string.</value>
		public string ConnectionString
		{
			get {return _connectionString; }
			set { _connectionString = value; }
		}

		/// <summary>
		/// Gets or sets the name of the provider invariant.
		/// </summary>
		/// <value>The name of the provider invariant.</value>
		public string ProviderInvariantName
		{
			get {return _providerInvariantName; }
			set { _providerInvariantName = value; }
		}


		/// <summary>
		///	Gets or sets the UseStoreProcedure property.
		/// </summary>
		public bool UseStoredProcedure
		{
			get { return _useStoredProcedure; }
			set { _useStoredProcedure = value; }
		}
		
		#endregion
				
		#region Delete Methods

		/// <summary>
		/// 	Deletes a row from the <c cref="Privenex.ZaltanoAvisos.Entities.Catalogo"/> class.
		/// </summary>
		/// <param name="_idcatalogo"></param>
		/// <returns>Returns true if operation suceeds.</returns>
		public override bool Delete(TransactionManager transactionManager, string _idcatalogo)
		{
			Database database = new SqlDatabase(_connectionString);
			// Deleting a code that does not exist affects no rows and returns false rather than
			// throwing.
			DbCommand commandWrapper = StoredProcedureProvider.GetCommandWrapper(database, "dbo.catalogo_Delete", _useStoredProcedure);
			database.AddInParameter(commandWrapper, "@Idcatalogo", DbType.String, _idcatalogo);
			
			OnDataRequesting(new CommandEventArgs(commandWrapper, "Delete"));
			int results = 0;
			if (transactionManager != null)
			{
				results = Utility.ExecuteNonQuery(transactionManager, commandWrapper);
			}
			else
			{
				results = Utility.ExecuteNonQuery(database, commandWrapper);
			}
			// The entity is removed from the tracking cache even when no row was deleted.
			if (DataRepository.Provider.EnableEntityTracking)
			{
				string _entityKey = EntityLocator.ConstructKeyFromPkItems(typeof(Catalogo),_idcatalogo);
				EntityManager.StopTracking(_entityKey);
			}
			OnDataRequested(new CommandEventArgs(commandWrapper, "Delete"));
			
			commandWrapper = null;
			// Any nonzero affected-row count is treated as success.
			return Convert.ToBoolean(results);
		}
		#endregion

		#region Find Methods

		/// <summary>
		/// 	Gets a row from the <c cref="CatalogoProviderBaseCore.Fill"/> class based on search criteria.
		/// </summary>
		/// <param name="whereClause">A string that contains the search criteria.</param>
		/// <param name="start">The index of the first row.</param>
		/// <param name="pageLength">Number of rows to return.</param>
		/// <param name="count">output parameter for total number of records in database.</param>
		/// <returns>Returns a typed collection of <c cref="Privenex.ZaltanoAvisos.Entities.Catalogo"/> class.</returns>
		public override TList<Catalogo> Find(TransactionManager transactionManager, string whereClause, int start, int pageLength, out int count)
		{
			// Count is -1 when no total is reported, including when the clause is rejected.
			count = -1;
			#region Parameter Validation
			// Any where clause containing a semicolon returns an empty list without reaching the
			// database, and count stays at -1.
			if((whereClause.IndexOf(";") > -1))
			{
				return new TList<Catalogo>();
			}
			#endregion Parameter Validation
			
			#region Sproc
			Database database = new SqlDatabase(_connectionString);
			DbCommand commandWrapper = StoredProcedureProvider.GetCommandWrapper(database, "dbo.catalogo_Find", _useStoredProcedure);
			bool _searchUsingOR = false;
			// The flag is only set when " OR " appears after the first character, so a single " OR
			// " anywhere past position zero makes the procedure combine every supplied column with
			// OR instead of AND.
			if (whereClause.IndexOf(" OR ") > 0)
			_searchUsingOR = true;
			
			database.AddInParameter(commandWrapper, "@SearchUsingOR", DbType.Boolean, _searchUsingOR);
			database.AddInParameter(commandWrapper, "@Idcatalogo", DbType.String, DBNull.Value);
			database.AddInParameter(commandWrapper, "@Descripcion", DbType.String, DBNull.Value);
			database.AddInParameter(commandWrapper, "@SufijoAa", DbType.AnsiString, DBNull.Value);
			
			// AND and OR are both folded into one separator, so the split pieces carry no record
			// of which joiner they came from; only the flag above keeps that choice.
			whereClause = whereClause.Replace(" AND ", "|").Replace(" OR ", "|");
			// The clause is lowercased before splitting, so the column prefixes below match in any
			// case, but the values passed on are lowercased too.
			string[] words = whereClause.ToLower().Split('|');
			char[] chars = new char[]{'='};
			char[] quotes = new char[]{'\''};
			
			foreach (string word in words)
			{
				// Each prefix must be followed by a space or '=', so "idcatalogo=X" and
				// "idcatalogo = 'X'" both match, while a column whose name only begins with one of
				// these does not.
				if(word.Trim().StartsWith("idcatalogo ") || word.Trim().StartsWith("idcatalogo="))
				{
					// Remove(0,10) drops the ten letters of the column name; the value is then
					// stripped of spaces, a leading '=' and surrounding single quotes, so
					// "idcatalogo = 'ab'" yields ab.
					database.SetParameterValue(commandWrapper, "@Idcatalogo", word.Trim().Remove(0,10).Trim().TrimStart(chars).Trim().Trim(quotes));
				}
				else
				if(word.Trim().StartsWith("descripcion ") || word.Trim().StartsWith("descripcion="))
				{
					// Remove(0,11) matches the eleven letters of "descripcion".
					database.SetParameterValue(commandWrapper, "@Descripcion", word.Trim().Remove(0,11).Trim().TrimStart(chars).Trim().Trim(quotes));
				}
				else
				if(word.Trim().StartsWith("sufijoaa ") || word.Trim().StartsWith("sufijoaa="))
				{
					// Remove(0,8) matches the eight letters of "sufijoaa"; a longer or shorter
					// name would cut into the value.
					database.SetParameterValue(commandWrapper, "@SufijoAa", word.Trim().Remove(0,8).Trim().TrimStart(chars).Trim().Trim(quotes));
				}
				else
				{
					// Any piece that names none of the three columns throws, so the clause may
					// only hold equality tests on these columns.
					throw new ArgumentException("Unable to use this part of the where clause in this version of Find: " + word);
				}
			}
			
			#endregion Sproc
					
			IDataReader reader = null;
			TList<Catalogo> _catalogoCollection = new TList<Catalogo>();
			try
			{
				OnDataRequesting(new CommandEventArgs(commandWrapper, "Find", _catalogoCollection));
				if (transactionManager != null)
				{
					reader = Utility.ExecuteReader(transactionManager, commandWrapper);
				}
				else
				{
					reader = Utility.ExecuteReader(database, commandWrapper);
				}
				// Paging for this overload happens in Fill on the client, so start and pageLength
				// are row positions within the whole result.
				Fill(reader, _catalogoCollection, start, pageLength);
				
				// A second result set, when the procedure returns one, holds the total row count;
				// otherwise count keeps its earlier value.
				if (reader.NextResult())
				{
					if (reader.Read()) // count, if applicable
					{
						count = reader.GetInt32(0);
					}
				}
				OnDataRequested(new CommandEventArgs(commandWrapper, "Find", _catalogoCollection));
			}
			finally
			{
				if (reader != null)
				{
					reader.Close();
				}
				commandWrapper = null;
			}					
			return _catalogoCollection;
		}

		#endregion Find Methods

	
		#region Find Methods
		
		/// <summary>
		/// 	Gets a row from the <c cref="CatalogoProviderBaseCore.Fill"/> class based on search criteria.
		/// </summary>
		/// <param name="parameters">An IFilterParameterCollection instance that contains the parameters.</param>
		/// <param name="orderBy">A string that contains the ORDER BY clause.</param>
		/// <param name="start">The index of the first row.</param>
		/// <param name="pageLength">Number of rows to return.</param>
		/// <param name="count">output parameter for total number of records in database.</param>
		/// <returns>Returns a typed collection of <c cref="Privenex.ZaltanoAvisos.Entities.Catalogo"/> class.</returns>
		public override TList<Catalogo> Find(TransactionManager transactionManager, IFilterParameterCollection parameters, string orderBy, int start, int pageLength, out int count)
		{
			// A null parameter collection becomes an empty filter, so the dynamic find runs with
			// no conditions.
			SqlFilterParameterCollection sqlFilter = null;
			
			if(parameters == null)
			{
				sqlFilter = new SqlFilterParameterCollection();
			}
			else
			{
				sqlFilter = parameters.GetParameters();
			}
			
			Database database = new SqlDatabase(_connectionString);
			// Paging and ordering are passed into the generated command here, so Fill below reads
			// every returned row starting at 0.
			DbCommand commandWrapper = StoredProcedureProvider.GetCommandWrapper(database,"dbo.catalogo_Find_Dynamic", typeof(CatalogoColumn), sqlFilter, orderBy, start, pageLength);
			#region PARAMETERS
			
			int _countParams = sqlFilter.Count;
			
			SqlFilterParameter sqlParam;
			// Each filter parameter is added under its own name and type; the names must match the
			// placeholders the command builder wrote into the command.
			for(int i=0; i<_countParams; i++)
			{
				sqlParam = (SqlFilterParameter)sqlFilter[i];
				database.AddInParameter(commandWrapper, sqlParam.Name, sqlParam.DbType, sqlParam.GetValue());
			}
			
			#endregion PARAMETERS
					
			TList<Catalogo> _catalogoCollection = new TList<Catalogo>();
			IDataReader reader = null;
			try
			{
				OnDataRequesting(new CommandEventArgs(commandWrapper, "Find", _catalogoCollection));
				if (transactionManager != null)
				{
					reader = Utility.ExecuteReader(transactionManager, commandWrapper);
				}
				else
				{
					reader = Utility.ExecuteReader(database, commandWrapper);
				}
				Fill(reader, _catalogoCollection, 0, int.MaxValue);
				// Without a second result set the count falls back to the rows read on this page.
				count = _catalogoCollection.Count;
				if (reader.NextResult())
				{
					if (reader.Read()) // count, if applicable
					{
						count = reader.GetInt32(0);
					}
				}
				OnDataRequested(new CommandEventArgs(commandWrapper, "Find", _catalogoCollection));
			}
			finally
			{
				if (reader != null)
				{
					reader.Close();
				}
				commandWrapper = null;
			}					
			return _catalogoCollection;
		}
		
		#endregion Find Methods

		#region Get Methods
		
		/// <summary>
		///  This method wraps the 'catalogo_Get_List' stored procedure. 
		/// </summary>
		/// <param name="start">The index of the first row.</param> 
		/// <param name="pageLength">Number of rows to return.</param>
		/// <param name="count">output parameter for total number of records in database.</param>
		/// <returns>Returns a typed collection of <c cref="Privenex.ZaltanoAvisos.Entities.Catalogo"/> class.</returns>
		public override TList<Catalogo> GetAll(TransactionManager transactionManager, int start, int pageLength, out int count)
		{
			Database database = new SqlDatabase(_connectionString);
			DbCommand commandWrapper = StoredProcedureProvider.GetCommandWrapper(database, "dbo.catalogo_Get_List", _useStoredProcedure);
			IDataReader reader = null;
			TList<Catalogo> catalogoCollection = new TList<Catalogo>();
			try
			{
				OnDataRequesting(new CommandEventArgs(commandWrapper, "GetAll", catalogoCollection));
				if (transactionManager != null)
				{
					reader = Utility.ExecuteReader(transactionManager, commandWrapper);
				}
				else
				{
					reader = Utility.ExecuteReader(database, commandWrapper);
				}
				Fill(reader, catalogoCollection, start , pageLength);
				count = -1;
				if (reader.NextResult())
				{
					if (reader.Read()) // count, if applicable
					{
						count = reader.GetInt32(0);
					}
				}

				OnDataRequested(new CommandEventArgs(commandWrapper, "GetAll", catalogoCollection));
			}
			finally
			{
				if (reader != null)
				{
					reader.Close();
				}
				commandWrapper = null;
			}
			return catalogoCollection;
		}
		
		/// <summary>
		///  This method wraps the 'catalogo_GetPaged' stored procedure used for paging. 
		/// </summary>
		/// <param name="start">The index of the page.</param>
		/// <param name="pageLength">Size of the page.</param>
		/// <param name="count">output parameter for total number of records in database.</param>
		/// <returns>Returns a typed collection of <c cref="Privenex.ZaltanoAvisos.Entities.Catalogo"/> class.</returns>
		public override TList<Catalogo> GetPaged(TransactionManager transactionManager, string whereClause, string orderBy, int start, int pageLength, out int count)
		{
			Database database = new SqlDatabase(_connectionString);
			DbCommand commandWrapper = StoredProcedureProvider.GetCommandWrapper(database, "dbo.catalogo_GetPaged", _useStoredProcedure);
			// When the command is plain text, the page-index name gets a random eight-character
			// suffix so that several paged commands in one batch or session do not reuse the same
			// name.
			if (commandWrapper.CommandType == CommandType.Text && commandWrapper.CommandText != null)
			{
				commandWrapper.CommandText = commandWrapper.CommandText.Replace(SqlUtil.PAGE_INDEX, SqlUtil.PAGE_INDEX + Guid.NewGuid().ToString("N").Substring(0, 8));
			}

			database.AddInParameter(commandWrapper, "@WhereClause", DbType.String, whereClause);
			database.AddInParameter(commandWrapper, "@OrderBy", DbType.String, orderBy);
			// start is a page index here, not a row offset as in GetAll and Find.
			database.AddInParameter(commandWrapper, "@PageIndex", DbType.Int32, start);
			database.AddInParameter(commandWrapper, "@PageSize", DbType.Int32, pageLength);
				 
			IDataReader reader = null;
			TList<Catalogo> catalogoCollection = new TList<Catalogo>();
			try
			{
				OnDataRequesting(new CommandEventArgs(commandWrapper, "GetPaged", catalogoCollection));
				if (transactionManager != null)
				{
					reader = Utility.ExecuteReader(transactionManager, commandWrapper);
				}
				else
				{
					reader = Utility.ExecuteReader(database, commandWrapper);
				}
				// The procedure already returns only the requested page, so every row it sends is
				// kept.
				Fill(reader, catalogoCollection, 0, int.MaxValue );
				count = catalogoCollection.Count;
				
				if (reader.NextResult())
				{
					if (reader.Read()) // count, if applicable
					{
						count = reader.GetInt32(0);
					}
				}
				OnDataRequested(new CommandEventArgs(commandWrapper, "GetPaged", catalogoCollection));
			}
			catch(Exception)
			{
				throw;
			}
			finally
			{
				if (reader != null)
				{
					reader.Close();
				}
				commandWrapper = null;
			}
			return catalogoCollection;
		}

		/// <summary>
		/// 	Gets rows from the datasource based on the PK_catalogo_1 index.
		/// </summary>
		/// <param name="_idcatalogo"></param>
		/// <param name="start">The index of the first row.</param>
		/// <param name="pageLength">Number of rows to return.</param>
		/// <param name="count">output parameter for total number of records in database.</param>
		/// <returns>Returns an instance of the Catalogo class.</returns>
		public override Catalogo GetByIdcatalogo(TransactionManager transactionManager, string _idcatalogo, int start, int pageLength, out int count)
		{
			Database database = new SqlDatabase(_connectionString);
			DbCommand commandWrapper = StoredProcedureProvider.GetCommandWrapper(database, "dbo.catalogo_GetByIdcatalogo", _useStoredProcedure);
			database.AddInParameter(commandWrapper, "@Idcatalogo", DbType.String, _idcatalogo);
			
			IDataReader reader = null;
			TList<Catalogo> catalogoCollection = new TList<Catalogo>();
			
			try
			{
				OnDataRequesting(new CommandEventArgs(commandWrapper, "GetByIdcatalogo", catalogoCollection));
				if (transactionManager != null)
				{
					reader = Utility.ExecuteReader(transactionManager, commandWrapper);
				}
				else
				{
					reader = Utility.ExecuteReader(database, commandWrapper);
				}
				// Count is reset to -1 after Fill, so a lookup by key reports -1 unless the
				// procedure returns a total.
				Fill(reader, catalogoCollection, start , pageLength);
				count = -1;
				if (reader.NextResult())
				{
					if (reader.Read()) // count, if applicable
					{
						count = reader.GetInt32(0);
					}
				}
				OnDataRequested(new CommandEventArgs(commandWrapper, "GetByIdcatalogo", catalogoCollection));
			}
			finally
			{
				if (reader != null)
				{
					reader.Close();
				}
				commandWrapper = null;
			}				
			// A key lookup returns the single match, or null when none exists; more than one row
			// throws.
			if (catalogoCollection.Count == 1)
			{
				return catalogoCollection[0];
			}
			else if(catalogoCollection.Count == 0)
			{
				return null;
			}
				
			throw new DataException("Cannot find the unique instance of the class.");
		}

		#endregion
	
		#region BulkInsert
		/// <summary>
		/// This method bulk inserts a <see cref="System.Data.DataTable" /> into a data source.
		/// </summary>
		/// <param name="entities">The collection of Catalogo objects to bulk insert.</param>
			public override void BulkInsert(TransactionManager transactionManager, TList<Catalogo> entities)
		{
			
			SqlBulkCopy bulkCopy = null;
			
			// Only an open transaction manager is joined; otherwise the copy opens its own
			// connection and does not take part in any running transaction.
			if (transactionManager != null && transactionManager.IsOpen)
			{
				SqlConnection conn = transactionManager.TransactionObject.Connection as SqlConnection;
				SqlTransaction transaction = transactionManager.TransactionObject as SqlTransaction;
			
				// CheckConstraints makes the server enforce table constraints during the copy,
				// which plain bulk copy would otherwise skip.
				bulkCopy = new SqlBulkCopy(conn, SqlBulkCopyOptions.CheckConstraints, transaction);
			}
			else
			{
				bulkCopy = new SqlBulkCopy(_connectionString, SqlBulkCopyOptions.CheckConstraints);
			}
			
			// Timeout is in seconds, so the copy may run up to six minutes.
			bulkCopy.BulkCopyTimeout = 360;
			bulkCopy.DestinationTableName = "catalogo";
			
			// Column names in this table must match the mappings below and the target table's
			// columns.
			DataTable table = new DataTable();
			
			DataColumn dataColumn;
			
			dataColumn = table.Columns.Add("idcatalogo", typeof(System.String));
			// idcatalogo must not be null, so an Added entity without a code makes Rows.Add throw
			// before anything is sent.
			dataColumn.AllowDBNull = false;
			
			dataColumn = table.Columns.Add("descripcion", typeof(System.String));
			dataColumn.AllowDBNull = true;
			
			dataColumn = table.Columns.Add("sufijoAA", typeof(System.String));
			dataColumn.AllowDBNull = true;
			
			
			bulkCopy.ColumnMappings.Add("idcatalogo", "idcatalogo" );
			bulkCopy.ColumnMappings.Add("descripcion", "descripcion" );
			bulkCopy.ColumnMappings.Add("sufijoAA", "sufijoAA" );
			DataRow row;
			
			foreach(Catalogo entity in entities)
			{
				// Only entities in the Added state are copied; others in the list are ignored.
				if (entity.EntityState == EntityState.Added)
				{
					row = table.NewRow();
					row["idcatalogo"] = entity.Idcatalogo;
					row["descripcion"] = entity.Descripcion;
					row["sufijoAA"] = entity.SufijoAa;
					
					table.Rows.Add(row);
				}
			}
			
			// The whole table is sent in one call; if it throws, no entity below has its changes
			// accepted.
			try
			{
				bulkCopy.WriteToServer(table);
			}
			finally
			{
				bulkCopy.Close();
			}
			
			
			// States are marked accepted only after the copy succeeds, so entities stay Added when
			// it fails.
			foreach(Catalogo entity in entities)
			{
				if (entity.EntityState == EntityState.Added)
				{
					entity.AcceptChanges();
				}
			}
		}
			
		#endregion
	
		#region Insert Methods

		/// <summary>
		/// 	Inserts a <c cref="Privenex.ZaltanoAvisos.Entities.Catalogo"/> object into the datasource using a stored procedure.
		/// </summary>
		/// <param name="entity">The <c cref="Privenex.ZaltanoAvisos.Entities.Catalogo"/> object to insert.</param>
		/// <returns>Returns true if operation suceeds.</returns> 
		public override bool Insert(TransactionManager transactionManager, Catalogo entity)
		{
			
			Database database = new SqlDatabase(_connectionString);
			DbCommand commandWrapper = StoredProcedureProvider.GetCommandWrapper(database, "dbo.catalogo_Insert", _useStoredProcedure);
			database.AddInParameter(commandWrapper, "@Idcatalogo", DbType.String, entity.Idcatalogo);
			database.AddInParameter(commandWrapper, "@Descripcion", DbType.String, entity.Descripcion);
			database.AddInParameter(commandWrapper, "@SufijoAa", DbType.AnsiString, entity.SufijoAa);
			
			OnDataRequesting(new CommandEventArgs(commandWrapper, "Insert", (IEntity) entity));
			int results = 0;
			if (transactionManager != null)
			{
				results = Utility.ExecuteNonQuery(transactionManager, commandWrapper);
			}
			else
			{
				results = Utility.ExecuteNonQuery(database, commandWrapper);
			}
			// The original key is set to the current one so that a later Update finds this row by
			// the key now stored.
			entity.OriginalIdcatalogo = entity.Idcatalogo;
			entity.AcceptChanges();
			OnDataRequested(new CommandEventArgs(commandWrapper, "Insert", (IEntity) entity));
			// The result is true when at least one row was affected; zero rows gives false without
			// an error.
			return Convert.ToBoolean(results);
		}
		#endregion
		
		#region Update Methods

		/// <summary>
		/// 	Updates an existing row in the datasource using a stored procedure.
		/// </summary>
		/// <param name="entity">The <c cref="Privenex.ZaltanoAvisos.Entities.Catalogo"/> object to update. </param>
		/// <returns>Returns true if operation suceeds.</returns>
		public override bool Update(TransactionManager transactionManager, Catalogo entity)
		{
			
			Database database = new SqlDatabase(_connectionString);
			DbCommand commandWrapper = StoredProcedureProvider.GetCommandWrapper(database, "dbo.catalogo_Update", _useStoredProcedure);
			database.AddInParameter(commandWrapper, "@Idcatalogo", DbType.String, entity.Idcatalogo);
			// Passing the original key alongside the new one lets the procedure locate the row
			// even when Idcatalogo itself was changed.
			database.AddInParameter(commandWrapper, "@OriginalIdcatalogo", DbType.String, entity.OriginalIdcatalogo);
			database.AddInParameter(commandWrapper, "@Descripcion", DbType.String, entity.Descripcion);
			database.AddInParameter(commandWrapper, "@SufijoAa", DbType.AnsiString, entity.SufijoAa);
			
			OnDataRequesting(new CommandEventArgs(commandWrapper, "Update", (IEntity) entity));
			int results = 0;
			if (transactionManager != null)
			{
				results = Utility.ExecuteNonQuery(transactionManager, commandWrapper);
			}
			else
			{
				results = Utility.ExecuteNonQuery(database, commandWrapper);
			}
			// Tracking for the entity stops before its original key is reset, so it is dropped
			// from the cache under the key it had before this update.
			if (DataRepository.Provider.EnableEntityTracking)
			{
				EntityManager.StopTracking(entity.EntityTrackingKey);
			}
			// After a successful call the current key becomes the original, so the next update
			// targets the row as now stored.
			entity.OriginalIdcatalogo = entity.Idcatalogo;
			entity.AcceptChanges();
			OnDataRequested(new CommandEventArgs(commandWrapper, "Update", (IEntity) entity));
			return Convert.ToBoolean(results);
		}
		#endregion
	} // end class
	
} // end namespace
