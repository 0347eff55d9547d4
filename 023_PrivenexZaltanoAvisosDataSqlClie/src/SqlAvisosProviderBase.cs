#region Using Directives

using System;
using System.Collections.Generic;
using System.Data;
using System.Data.Common;
using System.Data.SqlClient;
using Privenex.ZaltanoAvisos.Entities;
using Privenex.ZaltanoAvisos.Data;
using Privenex.ZaltanoAvisos.Data.Bases;

using Microsoft.Practices.EnterpriseLibrary.Data;
using Microsoft.Practices.EnterpriseLibrary.Data.Sql;
using Microsoft.Practices.EnterpriseLibrary.Data.Sql.Configuration;

#endregion

namespace Privenex.ZaltanoAvisos.Data.SqlClient
{
	/// <summary>
	/// This class is the base class for any <see cref="AvisosProviderBase"/> implementation.
	/// It exposes <see cref="SqlDatabase"/> enterprise data access functionality.
	/// </summary>
	public abstract class SqlAvisosProviderBase : AvisosProviderBase
	{
		#region Private Members
		private string _connectionString = null;
		private bool _useStoredProcedure;
		private string _providerInvariantName = null;
		#endregion
		
		#region Constructors Methods

		/// <summary>
		/// Initializes a new instance of the <see cref="SqlAvisosProviderBase"/> class.
		/// </summary>
		public SqlAvisosProviderBase() 
		{
		}
		
		/// <summary>
		/// Initializes a new instance of the <see cref="SqlAvisosProviderBase"/> class with an <see cref="Database"/>.
		/// </summary>
		/// <param name="connectionString">Connection string.</param>
		/// <param name="useStoredProcedure">Name of database.</param>
		/// <param name="providerInvariantName">Connection string provider name.</param>
		public SqlAvisosProviderBase(string connectionString, bool useStoredProcedure, string providerInvariantName)
		{
			this._connectionString = connectionString;
			this._useStoredProcedure = useStoredProcedure;
			this._providerInvariantName = providerInvariantName;
		}
		#endregion
		
		#region Properties
		
		/// <summary>
		/// Specifies the data source for the Sql database.
		/// </summary>
		public string ConnectionString
		{
			get {return _connectionString; }
			set {_connectionString = value; }
		}
		
		/// <summary>
		/// Specifies whether to use a stored procedure or a dynamic sql statement
		/// when doing persistent operations.
		/// </summary>
		public bool UseStoredProcedure
		{
			get {return _useStoredProcedure;}
			set {_useStoredProcedure = value;}
		}
		
		/// <summary>
		/// Specifies the Provider Invariant Name which specifies the .NET Framework data provider
		/// for the underlying connection provider.
		/// </summary>
		public string ProviderInvariantName
		{
			get {return _providerInvariantName;}
			set {_providerInvariantName = value;}
		}
		#endregion
		
		#region Delete Methods

		/// <summary>
		/// Deletes a Avisos object.
		/// </summary>
		/// <param name="transactionManager">A <see cref="TransactionManager"/> object.</param>
		/// <param name="_id"></param>
		/// <remarks>
		/// Deletes based on primary key(s).
		/// </remarks>
		public override bool Delete(TransactionManager transactionManager, int _id)
		{
			SqlDatabase database = new SqlDatabase(_connectionString);
			DbCommand commandWrapper = StoredProcedureProvider.GetCommandWrapper(database, "dbo.Avisos_Delete", this._useStoredProcedure);
			database.AddInParameter(commandWrapper, "@Id", DbType.Int32, _id);
			this.OnDataRequesting(new CommandEventArgs(commandWrapper, "Delete"));
			int results = 0;
			if (transactionManager != null)
			{
				results = Utility.ExecuteNonQuery(transactionManager, commandWrapper);
			}
			else
			{
				results = Utility.ExecuteNonQuery(database, commandWrapper);
			}
			
			if (DataRepository.Provider.EnableEntityTracking) 
			{
				Type entityType = typeof(Avisos);
				string entityKey = EntityLocator.ConstructKeyFromPkItems(entityType, new object[] { _id });
				EntityManager.StopTracking(entityKey);
			}
			
			this.OnDataRequested(new CommandEventArgs(commandWrapper, "Delete"));
			commandWrapper = null;
			return Convert.ToBoolean(results);
		}
		
		#endregion
		
		#region Find Methods

		/// <summary>
		/// Gets a row from the Avisos object by its primary keys if it exists.
		/// </summary>
		/// <param name="transactionManager">A <see cref="TransactionManager"/> instance.</param>
		/// <param name="whereClause">A SQL formatted WHERE Clause. Example: "AddressID=@AddressID". You can omit the 'WHERE' keyword.</param>
		/// <param name="start">The row at which to start reading.</param>
		/// <param name="pageLength">Number of rows to return.</param>
		/// <param name="count">The total number of records.</param>
		/// <returns>Returns an instance of the <see cref="Privenex.ZaltanoAvisos.Entities.Avisos"/> class.</returns>
		public override TList<Avisos> Find(TransactionManager transactionManager, string whereClause, int start, int pageLength, out int count)
		{
			count = -1;
			
			// reject where clauses that contain statement separators
			if (whereClause.IndexOf(";") > -1 )
			{
				return new TList<Avisos>();
			}
	
			SqlDatabase database = new SqlDatabase(_connectionString);
			DbCommand commandWrapper = StoredProcedureProvider.GetCommandWrapper(database, "dbo.Avisos_Find", this._useStoredProcedure);
			
			// verifies if this contains any OR operators to be passed as parameter to proc
			bool _useOR = false; 
			if (whereClause.IndexOf(" OR ") > 0)
			{
				_useOR = true;
			}
			// Call the Add<dbtype>Parameter method for non-series primary keys
			database.AddInParameter(commandWrapper, "@SearchUsingOR", DbType.Boolean, _useOR);
			database.AddInParameter(commandWrapper, "@Id", DbType.Int32, DBNull.Value);
			database.AddInParameter(commandWrapper, "@Catalogo", DbType.AnsiString, DBNull.Value);
			database.AddInParameter(commandWrapper, "@Articulo", DbType.AnsiString, DBNull.Value);
			database.AddInParameter(commandWrapper, "@Ncm", DbType.AnsiString, DBNull.Value);
			database.AddInParameter(commandWrapper, "@Paisorigen", DbType.AnsiString, DBNull.Value);
			database.AddInParameter(commandWrapper, "@IdAvisosTextos", DbType.Int32, DBNull.Value);
		

			// Replace 'AND' and 'OR' to '|' for String.Split
			whereClause = whereClause.Replace(" AND ","|")
							   .Replace(" OR ","|");
			string procQuery = whereClause.ToLower();
			string[] clauses = procQuery.Split(new Char[] {'|'});
	
			const char splitter = '=';
			const char quotesplitter = '\'';
			
			foreach (string clause in clauses)
			{
				if (clause.Trim().StartsWith("id ") || clause.Trim().StartsWith("id="))
				{
					database.SetParameterValue(commandWrapper, "@Id", (object)clause.Trim().Remove(0,2).Trim().TrimStart(splitter).Trim().Trim(quotesplitter));
				}
				else if (clause.Trim().StartsWith("catalogo ") || clause.Trim().StartsWith("catalogo="))
				{
					database.SetParameterValue(commandWrapper, "@Catalogo", (object)clause.Trim().Remove(0,8).Trim().TrimStart(splitter).Trim().Trim(quotesplitter));
				}
				else if (clause.Trim().StartsWith("articulo ") || clause.Trim().StartsWith("articulo="))
				{
					database.SetParameterValue(commandWrapper, "@Articulo", (object)clause.Trim().Remove(0,8).Trim().TrimStart(splitter).Trim().Trim(quotesplitter));
				}
				else if (clause.Trim().StartsWith("ncm ") || clause.Trim().StartsWith("ncm="))
				{
					database.SetParameterValue(commandWrapper, "@Ncm", (object)clause.Trim().Remove(0,3).Trim().TrimStart(splitter).Trim().Trim(quotesplitter));
				}
				else if (clause.Trim().StartsWith("paisorigen ") || clause.Trim().StartsWith("paisorigen="))
				{
					database.SetParameterValue(commandWrapper, "@Paisorigen", (object)clause.Trim().Remove(0,10).Trim().TrimStart(splitter).Trim().Trim(quotesplitter));
				}
				else if (clause.Trim().StartsWith("idavisostextos ") || clause.Trim().StartsWith("idavisostextos="))
				{
					database.SetParameterValue(commandWrapper, "@IdAvisosTextos", (object)clause.Trim().Remove(0,14).Trim().TrimStart(splitter).Trim().Trim(quotesplitter));
				}
				else
				{
					throw new ArgumentException("Unable to use this part of the where clause in this version of Find: " +  clause);
				}
			}
			IDataReader reader = null;
			TList<Avisos> rows = new TList<Avisos>();
	
			try
			{
				this.OnDataRequesting(new CommandEventArgs(commandWrapper, "Find", rows));
				if (transactionManager != null)
				{
					reader = Utility.ExecuteReader(transactionManager, commandWrapper);
				}
				else
				{
					reader = Utility.ExecuteReader(database, commandWrapper);
				}
		
				Fill(reader, rows, start, pageLength);
				// get row count
				if (reader.NextResult() && reader.Read())
				{
					count = reader.GetInt32(0);
				}
				this.OnDataRequested(new CommandEventArgs(commandWrapper, "Find", rows));
			}
			finally
			{
				if (reader != null)
				{
					reader.Close();
				}
				commandWrapper = null;
			}
			return rows;
		}
		
		#endregion
		
		#region Dynamic Find Methods
		
		/// <summary>
		/// Gets a collection of <see cref="Avisos"/> objects using dynamic SQL that has the
		/// same query syntax as the <see cref="SqlFilterParameterCollection"/> method.
		/// </summary>
		/// <param name="transactionManager">A <see cref="TransactionManager"/> object.</param>
		/// <param name="parameters">Filter parameters.</param>
		/// <param name="orderBy">Order by clause. Example: "LastName ASC, FirstName DESC"</param>
		/// <param name="start">The row at which to start reading.</param>
		/// <param name="pageLength">Number of rows to return.</param>
		/// <param name="count">The total number of records.</param>
		/// <returns>Returns a typed collection of <see cref="Avisos"/> objects.</returns>
		public override TList<Avisos> Find(TransactionManager transactionManager, IFilterParameterCollection parameters, string orderBy, int start, int pageLength, out int count)
		{
			SqlFilterParameterCollection sqlParams = null;
			if ( parameters == null )
				sqlParams = new SqlFilterParameterCollection();
			else
				sqlParams = parameters.GetParameters();
			SqlDatabase database = new SqlDatabase(_connectionString);
			DbCommand commandWrapper = StoredProcedureProvider.GetCommandWrapper(database, "dbo.Avisos_Find_Dynamic", typeof(AvisosColumn), sqlParams, orderBy, start, pageLength);
			for ( int i = 0; i < sqlParams.Count; i++ )
			{
				SqlFilterParameter param = sqlParams[i];
				database.AddInParameter(commandWrapper, param.Name, param.DbType, param.GetValue());
			}
			TList<Avisos> rows = new TList<Avisos>();
			IDataReader reader = null;
	
			try
			{
				this.OnDataRequesting(new CommandEventArgs(commandWrapper, "Find", rows));
				if (transactionManager != null)
				{
					reader = Utility.ExecuteReader(transactionManager, commandWrapper);
				}
				else
				{
					reader = Utility.ExecuteReader(database, commandWrapper);
				}
		
				Fill(reader, rows, 0, Int32.MaxValue);
				count = rows.Count;
				
				if (reader.NextResult() && reader.Read())
				{
					count = reader.GetInt32(0);
				}
	
				this.OnDataRequested(new CommandEventArgs(commandWrapper, "Find", rows));
			}
			finally
			{
				if (reader != null)
				{
					reader.Close();
				}
				commandWrapper = null;
			}
			return rows;
		}
		
		#endregion
		
		#region Get By Index Methods

		/// <summary>
		/// Gets a TList&lt;Avisos&gt; object using supplied transaction if any
		/// </summary>
		/// <param name="transactionManager">A <see cref="TransactionManager"/> object.</param>
		/// <param name="start">The row at which to start reading.</param>
		/// <param name="pageLength">Number of rows to return.</param>
		/// <param name="count">The total number of records.</param>
		/// <returns>Returns an instance of the <see cref="Privenex.ZaltanoAvisos.Entities.TList"/> class.</returns>		
		public override TList<Avisos> GetAll(TransactionManager transactionManager, int start, int pageLength, out int count)
		{
			SqlDatabase database = new SqlDatabase(_connectionString);
			DbCommand commandWrapper = StoredProcedureProvider.GetCommandWrapper(database, "dbo.Avisos_Get_List", this._useStoredProcedure);
			IDataReader reader = null;
			TList<Avisos> rows = new TList<Avisos>();

			try
			{
				this.OnDataRequesting(new CommandEventArgs(commandWrapper, "GetAll", rows));
				if (transactionManager != null)
				{
					reader = Utility.ExecuteReader(transactionManager, commandWrapper);
				}
				else
				{
					reader = Utility.ExecuteReader(database, commandWrapper);
				}
		
				Fill(reader, rows, start, pageLength);
				count = -1;
				
				if (reader.NextResult() && reader.Read())
				{
					count = reader.GetInt32(0);
				}
				this.OnDataRequested(new CommandEventArgs(commandWrapper, "GetAll", rows));
			}
			finally
			{
				if (reader != null)
				{
					reader.Close();
				}
				commandWrapper = null;
			}
			return rows;
		}		

		#endregion
		
		#region Get Paged Methods

		/// <summary>
		/// Gets a page of <see cref="Privenex.ZaltanoAvisos.Entities.Avisos"/> objects the current page in the collection resulting from the supplied filter.
		/// </summary>
		/// <param name="transactionManager">A <see cref="TransactionManager"/>.</param>
		/// <param name="whereClause">A <see cref="System.String"/> instance that contains the WHERE clause for the paged collection.</param>
		/// <param name="orderBy">A <see cref="System.String"/> instance that contains the ORDER BY clause for the paged collection.</param>
		/// <param name="start">An <see cref="System.Int32"/> value that contains the first record to retrieve for the paged collection.</param>
		/// <param name="pageLength">An <see cref="System.Int32"/> value that contains the number of rows to retreive for the paged collection.</param>
		/// <param name="count">[OUT]. An <see cref="System.Int32"/> value indicating the total number of records in the paged collection.</param>
		/// <returns>An instance of the <see cref="Privenex.ZaltanoAvisos.Entities.TList`1"/> class.</returns>
		public override TList<Avisos> GetPaged(TransactionManager transactionManager, string whereClause, string orderBy, int start, int pageLength, out int count)
		{
			SqlDatabase database = new SqlDatabase(_connectionString);
			DbCommand commandWrapper = StoredProcedureProvider.GetCommandWrapper(database, "dbo.Avisos_GetPaged", this._useStoredProcedure);
			if ( commandWrapper.CommandType == CommandType.Text && commandWrapper.CommandText != null  ) 
			{
				commandWrapper.CommandText = commandWrapper.CommandText.Replace(SqlUtil.PAGE_INDEX, SqlUtil.PAGE_INDEX + Guid.NewGuid().ToString("N").Substring(0, 8));
			}
									
			database.AddInParameter(commandWrapper, "@WhereClause", DbType.String, whereClause);
			database.AddInParameter(commandWrapper, "@OrderBy", DbType.String, orderBy);
			database.AddInParameter(commandWrapper, "@PageIndex", DbType.Int32, start);
			database.AddInParameter(commandWrapper, "@PageSize", DbType.Int32, pageLength);
			IDataReader reader = null;
			TList<Avisos> rows = new TList<Avisos>();

			try
			{
				this.OnDataRequesting(new CommandEventArgs(commandWrapper, "GetPaged", rows));
				if (transactionManager != null)
				{
					reader = Utility.ExecuteReader(transactionManager, commandWrapper);
				}
				else
				{
					reader = Utility.ExecuteReader(database, commandWrapper);
				}
		
				Fill(reader, rows, 0, int.MaxValue);
				
				count = rows.Count;
				
				if (reader.NextResult() && reader.Read())
				{
					count = reader.GetInt32(0);
				}
				this.OnDataRequested(new CommandEventArgs(commandWrapper, "GetPaged", rows));
			} 
			catch( Exception )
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
			return rows;
		}
		
		#endregion

		#region GetByIdAvisosTextos
		
		/// <summary>
		/// Gets rows from the datasource based on the IX_AvisosIdAvisosTextos index.
		/// </summary>
		/// <param name="transactionManager">A <see cref="TransactionManager"/> object.</param>
		/// <param name="_idAvisosTextos"></param>
		/// <param name="start">The row at which to start reading.</param>
		/// <param name="pageLength">Number of rows to return.</param>
		/// <param name="count">The total number of records.</param>
		/// <returns>Returns a typed collection of Avisos objects.</returns>
		public override TList<Avisos> GetByIdAvisosTextos(TransactionManager transactionManager, System.Nullable<System.Int32> _idAvisosTextos, int start, int pageLength, out int count)
		{
			SqlDatabase database = new SqlDatabase(_connectionString);
			DbCommand commandWrapper = StoredProcedureProvider.GetCommandWrapper(database, "dbo.Avisos_GetByIdAvisosTextos", _useStoredProcedure);
			database.AddInParameter(commandWrapper, "@IdAvisosTextos", DbType.Int32, _idAvisosTextos);
			IDataReader reader = null;
			TList<Avisos> rows = new TList<Avisos>();

			try
			{
				this.OnDataRequesting(new CommandEventArgs(commandWrapper, "GetByIdAvisosTextos", rows));
				if (transactionManager != null)
				{
					reader = Utility.ExecuteReader(transactionManager, commandWrapper);
				}
				else
				{
					reader = Utility.ExecuteReader(database, commandWrapper);
				}
				Fill(reader, rows, start, pageLength);
				count = -1;
				
				if (reader.NextResult() && reader.Read())
				{
					count = reader.GetInt32(0);
				}
				
				this.OnDataRequested(new CommandEventArgs(commandWrapper, "GetByIdAvisosTextos", rows));
			}
			finally
			{
				if (reader != null)
				{
					reader.Close();
				}
				commandWrapper = null;
			}
			return rows;
		}
			
		#endregion
		
		#region GetById
		
		/// <summary>
		/// 	<para>[no operatings have been defined]</para>
		/// </summary>
		/// <param name="transactionManager">A <see cref="TransactionManager"/> object.</param>
		/// <param name="_id"></param>
		/// <param name="start">The row at which to start reading.</param>
		/// <param name="pageLength">Number of rows to return.</param>
		/// <param name="count">The total number of records.</param>
		/// <returns></returns>
		public override Avisos GetById(TransactionManager transactionManager, int _id, int start, int pageLength, out int count)
		{
			SqlDatabase database = new SqlDatabase(_connectionString);
			DbCommand commandWrapper = StoredProcedureProvider.GetCommandWrapper(database, "dbo.Avisos_GetById", _useStoredProcedure);
			database.AddInParameter(commandWrapper, "@Id", DbType.Int32, _id);
			IDataReader reader = null;
			TList<Avisos> rows = new TList<Avisos>();

			try
			{
				this.OnDataRequesting(new CommandEventArgs(commandWrapper, "GetById", rows));
				if (transactionManager != null)
				{
					reader = Utility.ExecuteReader(transactionManager, commandWrapper);
				}
				else
				{
					reader = Utility.ExecuteReader(database, commandWrapper);
				}
				Fill(reader, rows, start, pageLength);
				count = -1;
				if (reader.NextResult() && reader.Read())
				{
					count = reader.GetInt32(0);
				}
				
				this.OnDataRequested(new CommandEventArgs(commandWrapper, "GetById", rows));
			}
			finally
			{
				if (reader != null)
				{
					reader.Close();
				}
				
				commandWrapper = null;
			}
			if ( rows.Count == 1 )
			{
				return rows[0];	
			}
			else if ( rows.Count == 0 )
			{
				return null;
			}
			else
			{
				throw new DataException("Cannot find the unique instance of the class.");
			}
		}
			
		#endregion

		#region BulkInsert

		/// <summary>
		/// Bulk inserts a TList&lt;Avisos&gt; object using the SqlBulkCopy object.
		/// </summary>
		/// <param name="transactionManager">A <see cref="TransactionManager"/> object.</param>
		/// <param name="entities">A <see cref="Privenex.ZaltanoAvisos.Entities.TList"/> object.</param>
		public override void BulkInsert(TransactionManager transactionManager, TList<Avisos> entities)
		{		
			SqlBulkCopy bulkCopy = null;
			if (transactionManager != null && transactionManager.IsOpen)
			{
				SqlConnection transactionConnection = transactionManager.TransactionObject.Connection as SqlConnection;
				SqlTransaction sqlTransaction = transactionManager.TransactionObject as SqlTransaction;
				
				// create SqlBulkCopy object instance
				bulkCopy = new SqlBulkCopy(transactionConnection, SqlBulkCopyOptions.CheckConstraints, sqlTransaction);
			}
			else
			{
				// use connection string to create new connection
				bulkCopy = new SqlBulkCopy(_connectionString, SqlBulkCopyOptions.CheckConstraints);
			}
			
			// set the timeout and destination table name
			bulkCopy.BulkCopyTimeout = 360;
			bulkCopy.DestinationTableName = "Avisos";
			
			// create a DataTable and populate it, bulk update only supports Insert when NetTiers
			// performs the bulk operation on a TList
			DataTable dt = new DataTable();
			
			// note. the underlying table stucture must be known
			// if the database schema here is changed this must be reflected
			DataColumn dataColumnId = dt.Columns.Add("id", typeof(Int32));
			dataColumnId.AllowDBNull = false;
			DataColumn dataColumnCatalogo = dt.Columns.Add("catalogo", typeof(String));
			dataColumnCatalogo.AllowDBNull = true;
			DataColumn dataColumnArticulo = dt.Columns.Add("articulo", typeof(String));
			dataColumnArticulo.AllowDBNull = true;
			DataColumn dataColumnNcm = dt.Columns.Add("ncm", typeof(String));
			dataColumnNcm.AllowDBNull = true;
			DataColumn dataColumnPaisorigen = dt.Columns.Add("paisorigen", typeof(String));
			dataColumnPaisorigen.AllowDBNull = true;
			DataColumn dataColumnIdAvisosTextos = dt.Columns.Add("idAvisosTextos", typeof(Int32));
			dataColumnIdAvisosTextos.AllowDBNull = true;
			
			// add column mappings
			bulkCopy.ColumnMappings.Add("id", "id");
			bulkCopy.ColumnMappings.Add("catalogo", "catalogo");
			bulkCopy.ColumnMappings.Add("articulo", "articulo");
			bulkCopy.ColumnMappings.Add("ncm", "ncm");
			bulkCopy.ColumnMappings.Add("paisorigen", "paisorigen");
			bulkCopy.ColumnMappings.Add("idAvisosTextos", "idAvisosTextos");
			
			DataRow row;
			// iterate through TList<Avisos> and create DataRows
			foreach (Avisos entity in entities)
			{
				// only entities in the collection marked as added are inserted
				if (entity.EntityState != EntityState.Added)
				{
					continue;
				}
				
				row = dt.NewRow();
				
				// note: if the underlying table stucture changes this will break
				row["id"] = entity.Id;
				row["catalogo"] = entity.Catalogo;
				row["articulo"] = entity.Articulo;
				row["ncm"] = entity.Ncm;
				row["paisorigen"] = entity.Paisorigen;
				row["idAvisosTextos"] = entity.IdAvisosTextos.HasValue ? entity.IdAvisosTextos : (object)DBNull.Value;
				dt.Rows.Add(row);
			} 
			
			// write the DataTable rows to the destination table
			try
			{
				bulkCopy.WriteToServer(dt);
			}
			finally
			{
				bulkCopy.Close();
			}
			
			// accept the changes of the inserted entities
			foreach (Avisos entity in entities)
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
		/// Inserts a Avisos object.
		/// </summary>
		/// <remarks>
		/// 	<para>SELECT , UPDATE , INSERT and DELETE are defined for table dbo.Avisos.</para>				
		/// </remarks>
		/// <exception cref="System.ArgumentNullException">entity is null.</exception>
		/// <param name="transactionManager">A <see cref="TransactionManager"/> object.</param>
		/// <param name="entity">A <see cref="Privenex.ZaltanoAvisos.Entities.Avisos"/> object.</param>
		public override bool Insert(TransactionManager transactionManager, Avisos entity)
		{
			SqlDatabase database = new SqlDatabase(_connectionString);
			DbCommand commandWrapper = StoredProcedureProvider.GetCommandWrapper(database, "dbo.Avisos_Insert", this._useStoredProcedure);

			database.AddOutParameter(commandWrapper, "@Id", DbType.Int32, 4);
			database.AddInParameter(commandWrapper, "@Catalogo", DbType.AnsiString, entity.Catalogo);
			database.AddInParameter(commandWrapper, "@Articulo", DbType.AnsiString, entity.Articulo);
			database.AddInParameter(commandWrapper, "@Ncm", DbType.AnsiString, entity.Ncm);
			database.AddInParameter(commandWrapper, "@Paisorigen", DbType.AnsiString, entity.Paisorigen);
			database.AddInParameter(commandWrapper, "@IdAvisosTextos", DbType.Int32, entity.IdAvisosTextos.HasValue ? entity.IdAvisosTextos : (object)DBNull.Value);
			int results = 0;
			this.OnDataRequesting(new CommandEventArgs(commandWrapper, "Insert", entity));
			if (transactionManager != null)
			{
				results = Utility.ExecuteNonQuery(transactionManager, commandWrapper);
			}
			else
			{
				results = Utility.ExecuteNonQuery(database, commandWrapper);
			}

			object pkId = (object) database.GetParameterValue(commandWrapper, "@Id");
			entity.Id = (int) pkId;
			entity.AcceptChanges();
			this.OnDataRequested(new CommandEventArgs(commandWrapper, "Insert", entity));
			return Convert.ToBoolean(results);
		}
		#endregion

		#region Update Methods

		/// <summary>
		/// Updates an existing Avisos object.
		/// </summary>
		/// <param name="transactionManager">A <see cref="TransactionManager"/> object.</param>
		/// <param name="entity">A <see cref="Privenex.ZaltanoAvisos.Entities.Avisos"/> object.</param>
		/// <returns>Returns a flag indicating success.</returns>
		/// <exception cref="System.ArgumentNullException">entity is null</exception>
		public override bool Update(TransactionManager transactionManager, Avisos entity)
		{
			SqlDatabase database = new SqlDatabase(_connectionString);
			DbCommand commandWrapper = StoredProcedureProvider.GetCommandWrapper(database, "dbo.Avisos_Update", this._useStoredProcedure);
			database.AddInParameter(commandWrapper, "@Id", DbType.Int32, entity.Id);
			database.AddInParameter(commandWrapper, "@Catalogo", DbType.AnsiString, entity.Catalogo);
			database.AddInParameter(commandWrapper, "@Articulo", DbType.AnsiString, entity.Articulo);
			database.AddInParameter(commandWrapper, "@Ncm", DbType.AnsiString, entity.Ncm);
			database.AddInParameter(commandWrapper, "@Paisorigen", DbType.AnsiString, entity.Paisorigen);
			database.AddInParameter(commandWrapper, "@IdAvisosTextos", DbType.Int32, entity.IdAvisosTextos.HasValue ? entity.IdAvisosTextos : (object)DBNull.Value);
			int results = 0;
			this.OnDataRequesting(new CommandEventArgs(commandWrapper, "Update", entity));
			if (transactionManager != null)
			{
				results = Utility.ExecuteNonQuery(transactionManager, commandWrapper);
			}
			else
			{
				results = Utility.ExecuteNonQuery(database, commandWrapper);
			}
			if (DataRepository.Provider.EnableEntityTracking) 
			{
				EntityManager.StopTracking(entity.EntityTrackingKey);
			}
			entity.AcceptChanges();
			this.OnDataRequested(new CommandEventArgs(commandWrapper, "Update", entity));
			return Convert.ToBoolean(results);
		}

		#endregion
	} // end class
} // end namespace
