#region Using Directives

using System;
using System.Data;
using System.Data.Common;
using System.Data.SqlClient;
using Microsoft.Practices.EnterpriseLibrary.Data;
using Microsoft.Practices.EnterpriseLibrary.Data.Sql;
using Privenex.ZaltanoAvisos.Entities;
using Privenex.ZaltanoAvisos.Data;
using Privenex.ZaltanoAvisos.Data.Bases;

#endregion

namespace Privenex.ZaltanoAvisos.Data.SqlClient
{
	/// <summary>
	/// This class is the Sql implementation of the <see cref="CatarticulosProviderBase"/> class.
	/// </summary>	
	public abstract class SqlCatarticulosProviderBase : CatarticulosProviderBase
	{
        #region Declarations

        /// <summary>
        /// Every method reads this when it creates its SqlDatabase or SqlBulkCopy, so it is the one
        /// setting all operations depend on; the parameterless constructor leaves it null until the
        /// property is assigned.
        /// </summary>
        private string _connectionString = null;
		/// <summary>
		/// Handed to StoredProcedureProvider.GetCommandWrapper by every operation except the
		/// parameter-collection Find, which uses a different overload that takes no such flag.
		/// </summary>
		private bool _useStoredProcedure = false;
		/// <summary>
		/// Stored by the constructor and exposed through ProviderInvariantName.
		/// </summary>
		private string _providerInvariantName = null;

		#endregion

		#region Constructors

		/// <summary>
		/// Initializes a new instance of the <see cref="SqlCatarticulosProviderBase"/> class.
		/// </summary>
		public SqlCatarticulosProviderBase()
		{
		}

		/// <summary>
		/// Initializes a new instance of the <see cref="SqlCatarticulosProviderBase"/> class.
		/// </summary>
		/// <param name="connectionString">Connection string.</param>
		/// <param name="useStoredProcedure">True to use stored procedures.</param>
		/// <param name="providerInvariantName">The provider invariant name.</param>
		public SqlCatarticulosProviderBase(string connectionString, bool useStoredProcedure, string providerInvariantName)
		{
			// The three values are stored as given with no checks; a null or empty connection
			// string is only noticed when an operation first builds its database object.
			_connectionString = connectionString;
			_useStoredProcedure = useStoredProcedure;
			_providerInvariantName = providerInvariantName;
		}

		#endregion
		
		#region Properties
		
		/// <summary>
		/// Gets or sets the connection string.
		/// </summary>
		/// <value>The connection string.</value>
		public string ConnectionString
		{
			// Reads and writes the same field the operations use, so a change here applies from
			// the next call onward, because each call builds its own database object.
			get {return _connectionString; }
			set {_connectionString = value; }
		}
		
		/// <summary>
		/// Gets or sets the UseStoredProcedure propert.
		/// </summary>
		/// <value>True to use stored procedures.</value>
		public bool UseStoredProcedure
		{
			// Changing this switches how later calls ask GetCommandWrapper for their commands;
			// calls already running keep the command they were given.
			get {return _useStoredProcedure; }
			set {_useStoredProcedure = value; }
		}
		
		/// <summary>
		/// Indicates the invariant name of the database provider.
		/// </summary>
		public string ProviderInvariantName
		{
			// Plain get and set over the stored invariant name.
			get {return _providerInvariantName; }
			set {_providerInvariantName = value; }
		}
		
		#endregion

		#region Methods
		
		#region Delete Methods

		/// <summary>
		/// Deletes a row from the DataSource.
		/// </summary>
		/// <param name="transactionManager">A <see cref="TransactionManager"/> object.</param>
		/// <param name="_idCatalogo">. Primary Key.</param>
		/// <param name="_idarticulo">. Primary Key.</param>
		/// <remarks>Deletes based on primary key(s).</remarks>
		/// <returns>Returns true if operation suceeded.</returns>
		public override bool Delete(TransactionManager transactionManager, string _idCatalogo, string _idarticulo)
		{
			// A new SqlDatabase per call means no connection or command is shared between
			// operations; the only state shared across calls is the three fields.
			Database database = new SqlDatabase(_connectionString);
			
			// The name "dbo.catarticulos_Delete" and the stored-procedure flag go to
			// GetCommandWrapper, which decides how the command is built; the parameters added next
			// are bound the same way whichever form it returns.
			DbCommand commandWrapper = StoredProcedureProvider.GetCommandWrapper(database, "dbo.catarticulos_Delete", _useStoredProcedure);

			// The row is identified by the pair of catalogue id and article id, both bound as
			// Unicode strings under the names the delete command expects.
			database.AddInParameter(commandWrapper, "@IdCatalogo", DbType.String, _idCatalogo);
			database.AddInParameter(commandWrapper, "@Idarticulo", DbType.String, _idarticulo);

			// Listeners get the command before it executes, tagged with the operation name
			// "Delete", and can inspect or adjust it at this point.
			this.OnDataRequesting(new CommandEventArgs(commandWrapper, "Delete"));
			int _result;
			// A non-null TransactionManager makes the delete part of the caller's ongoing
			// transaction; with null, Utility runs it on its own through the database object.
			if (transactionManager != null)
			{			
				_result = Utility.ExecuteNonQuery(transactionManager, commandWrapper);
			}
			else
			{
				_result = Utility.ExecuteNonQuery(database, commandWrapper);
			}
            
            // When the configured provider has entity tracking on, the key built from the
            // Catarticulos type and the two key values, in primary-key order, is removed from
            // EntityManager so the deleted row is no longer tracked.
            if (DataRepository.Provider.EnableEntityTracking)
            {
			    EntityManager.StopTracking(EntityLocator.ConstructKeyFromPkItems(typeof(Catarticulos), _idCatalogo, _idarticulo));
            }
			// This event and the tracking step above only happen when ExecuteNonQuery returns
			// normally; an exception from the command propagates before either runs.
			this.OnDataRequested(new CommandEventArgs(commandWrapper, "Delete"));
			commandWrapper = null;
			// Convert.ToBoolean maps the affected-row count to the result: 1 gives true, 0 gives
			// false, and any other nonzero count, negative ones included, also gives true.
			return Convert.ToBoolean(_result);
		}
		#endregion
		
		#region Find Methods
		
		/// <summary>
		/// Returns a TList of Catarticulos class.
		/// </summary>
		/// <param name="transactionManager">A <see cref="TransactionManager"/> object.</param>
		/// <param name="whereClause">The query parameter(i.e. this is the body of the WHERE clause in the query).</param>
		/// <param name="start">Optional. The offset of the first row to return. If not specified or zero, the first row is returned.</param>
		/// <param name="pageLength">Optional. The number of rows to obtain.</param>
		/// <param name="count">Number of records that match the criteria, or -1 if not reported.</param>
		/// <returns>Returns a typed collection of Catarticulos objects.</returns>
		/// <remarks>If both <c>start</c> and <c>pageLength</c> are specified, the SET ROWCOUNT have effect on the query command and the number of records returned will be <c>pageLength - start</c>.
		/// Otherwise, return all catarticulos table records satisfied by the bind parameter condition.</remarks>
		public override TList<Catarticulos> Find(TransactionManager transactionManager, string whereClause, int start, int pageLength, out int count)
		{
			// Set first so the out value is -1 on every path that does not read a count, including
			// the early return for a semicolon just below.
			count = -1;
			
			// A where clause that contains a semicolon anywhere is not processed at all: an empty
			// list comes back, count stays -1 and no command is created.
			if (whereClause.IndexOf(";") > -1)
				return new TList<Catarticulos>();
			
			Database database = new SqlDatabase(_connectionString);

			// The find command gets every column as a parameter; the clause text is never sent
			// itself, only the values parsed out of it below.
			DbCommand commandWrapper = StoredProcedureProvider.GetCommandWrapper(database, "dbo.catarticulos_Find", _useStoredProcedure);
			// False means the terms are combined with AND; only the " OR " test below changes it.
			bool searchUsingOR = false;
			
			if(whereClause != null && whereClause.Length > 0)
			{
				// SearchUsingOR refers to the @SearchUsingOR parameter provided by the catarticulos_Find stored procedure.
				// It defines if the stored procedure should search using the AND or OR operators.
				if(whereClause.IndexOf(" OR ") > 0)
					searchUsingOR = true;
				
			}
			
			// Every filter parameter is added first with DBNull, so the command always receives
			// the full parameter list; only the columns named in the clause are given values by
			// the loop below.
			database.AddInParameter(commandWrapper, "@SearchUsingOR", DbType.Boolean, searchUsingOR);
			database.AddInParameter(commandWrapper, "@IdCatalogo", DbType.String, DBNull.Value);
			database.AddInParameter(commandWrapper, "@Idarticulo", DbType.String, DBNull.Value);
			database.AddInParameter(commandWrapper, "@Ncm", DbType.String, DBNull.Value);
			database.AddInParameter(commandWrapper, "@IdUnidad", DbType.String, DBNull.Value);
			// Numeric and date parameters are declared with Double or DateTime types here, yet the
			// loop below assigns them the string text cut from the clause.
			database.AddInParameter(commandWrapper, "@Cantidad", DbType.Double, DBNull.Value);
			database.AddInParameter(commandWrapper, "@Preciounitario", DbType.Double, DBNull.Value);
			database.AddInParameter(commandWrapper, "@Estadistica", DbType.String, DBNull.Value);
			database.AddInParameter(commandWrapper, "@Valorrelacionestadistica", DbType.Double, DBNull.Value);
			database.AddInParameter(commandWrapper, "@IdPais", DbType.String, DBNull.Value);
			database.AddInParameter(commandWrapper, "@EstadoMerc", DbType.String, DBNull.Value);
			database.AddInParameter(commandWrapper, "@Sufijos", DbType.String, DBNull.Value);
			database.AddInParameter(commandWrapper, "@Descripcion", DbType.String, DBNull.Value);
			database.AddInParameter(commandWrapper, "@Biendeuso", DbType.String, DBNull.Value);
			database.AddInParameter(commandWrapper, "@Codprorrateo", DbType.String, DBNull.Value);
			database.AddInParameter(commandWrapper, "@Insumostemp", DbType.String, DBNull.Value);
			database.AddInParameter(commandWrapper, "@Insumosacons", DbType.String, DBNull.Value);
			database.AddInParameter(commandWrapper, "@Cancelaciones", DbType.String, DBNull.Value);
			database.AddInParameter(commandWrapper, "@CancCantidad", DbType.String, DBNull.Value);
			database.AddInParameter(commandWrapper, "@Cancnroitem", DbType.String, DBNull.Value);
			database.AddInParameter(commandWrapper, "@Cancnrosubitem", DbType.String, DBNull.Value);
			database.AddInParameter(commandWrapper, "@Deresp", DbType.String, DBNull.Value);
			database.AddInParameter(commandWrapper, "@Valorderesp", DbType.String, DBNull.Value);
			database.AddInParameter(commandWrapper, "@Lapi", DbType.String, DBNull.Value);
			database.AddInParameter(commandWrapper, "@Kgneto", DbType.Double, DBNull.Value);
			database.AddInParameter(commandWrapper, "@Fob", DbType.Double, DBNull.Value);
			database.AddInParameter(commandWrapper, "@Itfiller", DbType.String, DBNull.Value);
			database.AddInParameter(commandWrapper, "@Otros", DbType.String, DBNull.Value);
			database.AddInParameter(commandWrapper, "@Codigoean", DbType.String, DBNull.Value);
			database.AddInParameter(commandWrapper, "@ArtKgUnitario", DbType.Double, DBNull.Value);
			// Some parameters are declared as AnsiString and others as String; the loop below sets
			// values by name only and keeps each declared type.
			database.AddInParameter(commandWrapper, "@OnccaCategoria", DbType.AnsiString, DBNull.Value);
			database.AddInParameter(commandWrapper, "@OnccaCortes", DbType.AnsiString, DBNull.Value);
			database.AddInParameter(commandWrapper, "@Usuario", DbType.AnsiString, DBNull.Value);
			database.AddInParameter(commandWrapper, "@Fecha", DbType.DateTime, DBNull.Value);
			database.AddInParameter(commandWrapper, "@Estado", DbType.AnsiString, DBNull.Value);
			database.AddInParameter(commandWrapper, "@Idpaisproc", DbType.AnsiString, DBNull.Value);
			database.AddInParameter(commandWrapper, "@Naladisa", DbType.AnsiString, DBNull.Value);
			database.AddInParameter(commandWrapper, "@DescripcionMaria", DbType.String, DBNull.Value);
			database.AddInParameter(commandWrapper, "@Observacion1", DbType.String, DBNull.Value);
			database.AddInParameter(commandWrapper, "@Observacion2", DbType.String, DBNull.Value);
			database.AddInParameter(commandWrapper, "@Observacion3", DbType.String, DBNull.Value);
			database.AddInParameter(commandWrapper, "@Observacion4", DbType.String, DBNull.Value);
			database.AddInParameter(commandWrapper, "@Observacion5", DbType.String, DBNull.Value);
			database.AddInParameter(commandWrapper, "@Observacion6", DbType.String, DBNull.Value);
			database.AddInParameter(commandWrapper, "@Observacion7", DbType.String, DBNull.Value);
			database.AddInParameter(commandWrapper, "@Observacion8", DbType.String, DBNull.Value);
			database.AddInParameter(commandWrapper, "@Observacion9", DbType.String, DBNull.Value);
			// The operators are replaced before lowercasing, so only upper-case " AND " and " OR "
			// split terms; "IdPais = 'AR' AND Ncm = '1'" becomes "IdPais = 'AR'|Ncm = '1'", while
			// a lower-case "and" stays inside one term.
			whereClause = whereClause.Replace(" AND ", "|").Replace(" OR ", "|");

			// Lowercasing lets the column names match the lower-case prefixes below, and it
			// lowercases the values too, so "IdPais = 'AR'" binds "ar". Each piece after splitting
			// on the pipe is treated as one condition.
			string[] parameters = whereClause.ToLower().Split('|');
			// The equals sign is the only operator character stripped from a term, and single
			// quotes are trimmed only from the two ends of the value.
			char[] splitParams = new char[]{'='};
			char[] trimChars = new char[]{'\''};
			
			// Each trimmed term must start with a known column name followed by a space or '=';
			// that trailing character keeps "estado" from catching "estadomerc = …" and "idpais"
			// from catching "idpaisproc = …". A term matching no name raises ArgumentException
			// quoting the term, before any command runs.
			foreach (string parameter in parameters)
			{
				// Later values win: if a column appears in two terms, the second SetParameterValue
				// overwrites the first.
				if (parameter.Trim().StartsWith("idcatalogo ") || parameter.Trim().StartsWith("idcatalogo="))
				{
					// Traced value extraction: "idcatalogo = 'c1'" loses its 10-character name to
					// become " = 'c1'", then Trim gives "= 'c1'", TrimStart('=') gives " 'c1'",
					// Trim gives "'c1'", and trimming quotes leaves "c1". Every branch removes
					// exactly the length of its own column name.
					database.SetParameterValue(commandWrapper, "@IdCatalogo", parameter.Trim().Remove(0, 10).Trim().TrimStart(splitParams).Trim().Trim(trimChars));
				}
				else if (parameter.Trim().StartsWith("idarticulo ") || parameter.Trim().StartsWith("idarticulo="))
				{
					// Same extraction with the 10-character name "idarticulo"; the value binds to
					// the second key parameter.
					database.SetParameterValue(commandWrapper, "@Idarticulo", parameter.Trim().Remove(0, 10).Trim().TrimStart(splitParams).Trim().Trim(trimChars));
				}
				else if (parameter.Trim().StartsWith("ncm ") || parameter.Trim().StartsWith("ncm="))
				{
					// "ncm" is three characters, so Remove(0, 3) leaves just the operator and
					// value.
					database.SetParameterValue(commandWrapper, "@Ncm", parameter.Trim().Remove(0, 3).Trim().TrimStart(splitParams).Trim().Trim(trimChars));
				}
				else if (parameter.Trim().StartsWith("idunidad ") || parameter.Trim().StartsWith("idunidad="))
				{
					database.SetParameterValue(commandWrapper, "@IdUnidad", parameter.Trim().Remove(0, 8).Trim().TrimStart(splitParams).Trim().Trim(trimChars));
				}
				else if (parameter.Trim().StartsWith("cantidad ") || parameter.Trim().StartsWith("cantidad="))
				{
					// The count arrives as text, for example "cantidad=5" yields "5" for a
					// parameter declared Double.
					database.SetParameterValue(commandWrapper, "@Cantidad", parameter.Trim().Remove(0, 8).Trim().TrimStart(splitParams).Trim().Trim(trimChars));
				}
				else if (parameter.Trim().StartsWith("preciounitario ") || parameter.Trim().StartsWith("preciounitario="))
				{
					database.SetParameterValue(commandWrapper, "@Preciounitario", parameter.Trim().Remove(0, 14).Trim().TrimStart(splitParams).Trim().Trim(trimChars));
				}
				else if (parameter.Trim().StartsWith("estadistica ") || parameter.Trim().StartsWith("estadistica="))
				{
					database.SetParameterValue(commandWrapper, "@Estadistica", parameter.Trim().Remove(0, 11).Trim().TrimStart(splitParams).Trim().Trim(trimChars));
				}
				else if (parameter.Trim().StartsWith("valorrelacionestadistica ") || parameter.Trim().StartsWith("valorrelacionestadistica="))
				{
					// The 24 removed characters are exactly the name "valorrelacionestadistica".
					database.SetParameterValue(commandWrapper, "@Valorrelacionestadistica", parameter.Trim().Remove(0, 24).Trim().TrimStart(splitParams).Trim().Trim(trimChars));
				}
				else if (parameter.Trim().StartsWith("idpais ") || parameter.Trim().StartsWith("idpais="))
				{
					// "idpais" is six characters; a term for "idpaisproc" never reaches here
					// because its seventh character is neither a space nor '='.
					database.SetParameterValue(commandWrapper, "@IdPais", parameter.Trim().Remove(0, 6).Trim().TrimStart(splitParams).Trim().Trim(trimChars));
				}
				else if (parameter.Trim().StartsWith("estadomerc ") || parameter.Trim().StartsWith("estadomerc="))
				{
					// Checked after "estadistica" and before "estado"; the prefixes differ, so the
					// order of these branches does not change which one matches.
					database.SetParameterValue(commandWrapper, "@EstadoMerc", parameter.Trim().Remove(0, 10).Trim().TrimStart(splitParams).Trim().Trim(trimChars));
				}
				else if (parameter.Trim().StartsWith("sufijos ") || parameter.Trim().StartsWith("sufijos="))
				{
					database.SetParameterValue(commandWrapper, "@Sufijos", parameter.Trim().Remove(0, 7).Trim().TrimStart(splitParams).Trim().Trim(trimChars));
				}
				else if (parameter.Trim().StartsWith("descripcion ") || parameter.Trim().StartsWith("descripcion="))
				{
					// "descripcion" needs a following space or '=', which is why
					// "descripcion_maria" terms fall through to their own branch further down.
					database.SetParameterValue(commandWrapper, "@Descripcion", parameter.Trim().Remove(0, 11).Trim().TrimStart(splitParams).Trim().Trim(trimChars));
				}
				else if (parameter.Trim().StartsWith("biendeuso ") || parameter.Trim().StartsWith("biendeuso="))
				{
					database.SetParameterValue(commandWrapper, "@Biendeuso", parameter.Trim().Remove(0, 9).Trim().TrimStart(splitParams).Trim().Trim(trimChars));
				}
				else if (parameter.Trim().StartsWith("codprorrateo ") || parameter.Trim().StartsWith("codprorrateo="))
				{
					database.SetParameterValue(commandWrapper, "@Codprorrateo", parameter.Trim().Remove(0, 12).Trim().TrimStart(splitParams).Trim().Trim(trimChars));
				}
				else if (parameter.Trim().StartsWith("insumostemp ") || parameter.Trim().StartsWith("insumostemp="))
				{
					database.SetParameterValue(commandWrapper, "@Insumostemp", parameter.Trim().Remove(0, 11).Trim().TrimStart(splitParams).Trim().Trim(trimChars));
				}
				else if (parameter.Trim().StartsWith("insumosacons ") || parameter.Trim().StartsWith("insumosacons="))
				{
					database.SetParameterValue(commandWrapper, "@Insumosacons", parameter.Trim().Remove(0, 12).Trim().TrimStart(splitParams).Trim().Trim(trimChars));
				}
				else if (parameter.Trim().StartsWith("cancelaciones ") || parameter.Trim().StartsWith("cancelaciones="))
				{
					database.SetParameterValue(commandWrapper, "@Cancelaciones", parameter.Trim().Remove(0, 13).Trim().TrimStart(splitParams).Trim().Trim(trimChars));
				}
				else if (parameter.Trim().StartsWith("canccantidad ") || parameter.Trim().StartsWith("canccantidad="))
				{
					// Although the name suggests a quantity, this parameter is declared as a
					// string, so the text is bound as it stands.
					database.SetParameterValue(commandWrapper, "@CancCantidad", parameter.Trim().Remove(0, 12).Trim().TrimStart(splitParams).Trim().Trim(trimChars));
				}
				else if (parameter.Trim().StartsWith("cancnroitem ") || parameter.Trim().StartsWith("cancnroitem="))
				{
					database.SetParameterValue(commandWrapper, "@Cancnroitem", parameter.Trim().Remove(0, 11).Trim().TrimStart(splitParams).Trim().Trim(trimChars));
				}
				else if (parameter.Trim().StartsWith("cancnrosubitem ") || parameter.Trim().StartsWith("cancnrosubitem="))
				{
					database.SetParameterValue(commandWrapper, "@Cancnrosubitem", parameter.Trim().Remove(0, 14).Trim().TrimStart(splitParams).Trim().Trim(trimChars));
				}
				else if (parameter.Trim().StartsWith("deresp ") || parameter.Trim().StartsWith("deresp="))
				{
					database.SetParameterValue(commandWrapper, "@Deresp", parameter.Trim().Remove(0, 6).Trim().TrimStart(splitParams).Trim().Trim(trimChars));
				}
				else if (parameter.Trim().StartsWith("valorderesp ") || parameter.Trim().StartsWith("valorderesp="))
				{
					database.SetParameterValue(commandWrapper, "@Valorderesp", parameter.Trim().Remove(0, 11).Trim().TrimStart(splitParams).Trim().Trim(trimChars));
				}
				else if (parameter.Trim().StartsWith("lapi ") || parameter.Trim().StartsWith("lapi="))
				{
					database.SetParameterValue(commandWrapper, "@Lapi", parameter.Trim().Remove(0, 4).Trim().TrimStart(splitParams).Trim().Trim(trimChars));
				}
				else if (parameter.Trim().StartsWith("kgneto ") || parameter.Trim().StartsWith("kgneto="))
				{
					// "kgneto = 12.5" yields "12.5" for the Double parameter @Kgneto after
					// removing six characters.
					database.SetParameterValue(commandWrapper, "@Kgneto", parameter.Trim().Remove(0, 6).Trim().TrimStart(splitParams).Trim().Trim(trimChars));
				}
				else if (parameter.Trim().StartsWith("fob ") || parameter.Trim().StartsWith("fob="))
				{
					database.SetParameterValue(commandWrapper, "@Fob", parameter.Trim().Remove(0, 3).Trim().TrimStart(splitParams).Trim().Trim(trimChars));
				}
				else if (parameter.Trim().StartsWith("itfiller ") || parameter.Trim().StartsWith("itfiller="))
				{
					database.SetParameterValue(commandWrapper, "@Itfiller", parameter.Trim().Remove(0, 8).Trim().TrimStart(splitParams).Trim().Trim(trimChars));
				}
				else if (parameter.Trim().StartsWith("otros ") || parameter.Trim().StartsWith("otros="))
				{
					database.SetParameterValue(commandWrapper, "@Otros", parameter.Trim().Remove(0, 5).Trim().TrimStart(splitParams).Trim().Trim(trimChars));
				}
				else if (parameter.Trim().StartsWith("codigoean ") || parameter.Trim().StartsWith("codigoean="))
				{
					database.SetParameterValue(commandWrapper, "@Codigoean", parameter.Trim().Remove(0, 9).Trim().TrimStart(splitParams).Trim().Trim(trimChars));
				}
				else if (parameter.Trim().StartsWith("artkgunitario ") || parameter.Trim().StartsWith("artkgunitario="))
				{
					// Thirteen characters are removed for "artkgunitario"; the result goes to the
					// Double parameter @ArtKgUnitario.
					database.SetParameterValue(commandWrapper, "@ArtKgUnitario", parameter.Trim().Remove(0, 13).Trim().TrimStart(splitParams).Trim().Trim(trimChars));
				}
				else if (parameter.Trim().StartsWith("onccacategoria ") || parameter.Trim().StartsWith("onccacategoria="))
				{
					database.SetParameterValue(commandWrapper, "@OnccaCategoria", parameter.Trim().Remove(0, 14).Trim().TrimStart(splitParams).Trim().Trim(trimChars));
				}
				else if (parameter.Trim().StartsWith("onccacortes ") || parameter.Trim().StartsWith("onccacortes="))
				{
					database.SetParameterValue(commandWrapper, "@OnccaCortes", parameter.Trim().Remove(0, 11).Trim().TrimStart(splitParams).Trim().Trim(trimChars));
				}
				else if (parameter.Trim().StartsWith("usuario ") || parameter.Trim().StartsWith("usuario="))
				{
					database.SetParameterValue(commandWrapper, "@Usuario", parameter.Trim().Remove(0, 7).Trim().TrimStart(splitParams).Trim().Trim(trimChars));
				}
				else if (parameter.Trim().StartsWith("fecha ") || parameter.Trim().StartsWith("fecha="))
				{
					// The date is passed as the lowercased, quote-trimmed text that followed
					// "fecha" in the term, to a parameter declared DateTime.
					database.SetParameterValue(commandWrapper, "@Fecha", parameter.Trim().Remove(0, 5).Trim().TrimStart(splitParams).Trim().Trim(trimChars));
				}
				else if (parameter.Trim().StartsWith("estado ") || parameter.Trim().StartsWith("estado="))
				{
					// Reached only when the term starts with "estado " or "estado=", so
					// "estadomerc" terms have already been taken above.
					database.SetParameterValue(commandWrapper, "@Estado", parameter.Trim().Remove(0, 6).Trim().TrimStart(splitParams).Trim().Trim(trimChars));
				}
				else if (parameter.Trim().StartsWith("idpaisproc ") || parameter.Trim().StartsWith("idpaisproc="))
				{
					database.SetParameterValue(commandWrapper, "@Idpaisproc", parameter.Trim().Remove(0, 10).Trim().TrimStart(splitParams).Trim().Trim(trimChars));
				}
				else if (parameter.Trim().StartsWith("naladisa ") || parameter.Trim().StartsWith("naladisa="))
				{
					database.SetParameterValue(commandWrapper, "@Naladisa", parameter.Trim().Remove(0, 8).Trim().TrimStart(splitParams).Trim().Trim(trimChars));
				}
				else if (parameter.Trim().StartsWith("descripcion_maria ") || parameter.Trim().StartsWith("descripcion_maria="))
				{
					// The column name here carries an underscore and is 17 characters long, while
					// the parameter name @DescripcionMaria has none.
					database.SetParameterValue(commandWrapper, "@DescripcionMaria", parameter.Trim().Remove(0, 17).Trim().TrimStart(splitParams).Trim().Trim(trimChars));
				}
				else if (parameter.Trim().StartsWith("observacion1 ") || parameter.Trim().StartsWith("observacion1="))
				{
					// Each "observacionN" name is 12 characters including its digit, so the same
					// Remove count serves all nine branches, and the digit in the prefix keeps
					// them apart.
					database.SetParameterValue(commandWrapper, "@Observacion1", parameter.Trim().Remove(0, 12).Trim().TrimStart(splitParams).Trim().Trim(trimChars));
				}
				else if (parameter.Trim().StartsWith("observacion2 ") || parameter.Trim().StartsWith("observacion2="))
				{
					database.SetParameterValue(commandWrapper, "@Observacion2", parameter.Trim().Remove(0, 12).Trim().TrimStart(splitParams).Trim().Trim(trimChars));
				}
				else if (parameter.Trim().StartsWith("observacion3 ") || parameter.Trim().StartsWith("observacion3="))
				{
					database.SetParameterValue(commandWrapper, "@Observacion3", parameter.Trim().Remove(0, 12).Trim().TrimStart(splitParams).Trim().Trim(trimChars));
				}
				else if (parameter.Trim().StartsWith("observacion4 ") || parameter.Trim().StartsWith("observacion4="))
				{
					database.SetParameterValue(commandWrapper, "@Observacion4", parameter.Trim().Remove(0, 12).Trim().TrimStart(splitParams).Trim().Trim(trimChars));
				}
				else if (parameter.Trim().StartsWith("observacion5 ") || parameter.Trim().StartsWith("observacion5="))
				{
					database.SetParameterValue(commandWrapper, "@Observacion5", parameter.Trim().Remove(0, 12).Trim().TrimStart(splitParams).Trim().Trim(trimChars));
				}
				else if (parameter.Trim().StartsWith("observacion6 ") || parameter.Trim().StartsWith("observacion6="))
				{
					database.SetParameterValue(commandWrapper, "@Observacion6", parameter.Trim().Remove(0, 12).Trim().TrimStart(splitParams).Trim().Trim(trimChars));
				}
				else if (parameter.Trim().StartsWith("observacion7 ") || parameter.Trim().StartsWith("observacion7="))
				{
					database.SetParameterValue(commandWrapper, "@Observacion7", parameter.Trim().Remove(0, 12).Trim().TrimStart(splitParams).Trim().Trim(trimChars));
				}
				else if (parameter.Trim().StartsWith("observacion8 ") || parameter.Trim().StartsWith("observacion8="))
				{
					database.SetParameterValue(commandWrapper, "@Observacion8", parameter.Trim().Remove(0, 12).Trim().TrimStart(splitParams).Trim().Trim(trimChars));
				}
				else if (parameter.Trim().StartsWith("observacion9 ") || parameter.Trim().StartsWith("observacion9="))
				{
					database.SetParameterValue(commandWrapper, "@Observacion9", parameter.Trim().Remove(0, 12).Trim().TrimStart(splitParams).Trim().Trim(trimChars));
				}
				else
					throw new ArgumentException("Unable to use this part of the where clause in this version of Find: " + parameter);	
			}
			// The reader starts null so the finally block can tell whether execution ever produced
			// one.
			IDataReader reader = null;
			// Created before the events so OnDataRequesting, OnDataRequested and the caller all
			// see the same list instance.
			TList<Catarticulos> catarticulosCollection = new TList<Catarticulos>();

			try
			{
				// Call this object's Filling  event handler if it is not null
				this.OnDataRequesting(new CommandEventArgs( commandWrapper, "Find", catarticulosCollection ));
				// Transaction choice matches Delete: the caller's transaction when a manager is
				// given, a standalone execution otherwise.
				if (transactionManager != null)
				{			
					reader = Utility.ExecuteReader(transactionManager, commandWrapper);
				}
				else
				{
					reader = Utility.ExecuteReader(database, commandWrapper);
				}
                // start and pageLength go to Fill, so the window of rows kept is chosen here while
                // reading, not by the command.
                CatarticulosProviderBaseCore.Fill(reader, catarticulosCollection, start, pageLength);
				// When the command returns a second result set with a row, its first column is the
				// total count; otherwise count stays at -1.
				if (reader.NextResult() && reader.Read())
				{
					count = (int) reader.GetInt32(0);
				}
				// Call this object's Filled event handler if it is not null
				this.OnDataRequested(new CommandEventArgs( commandWrapper, "Find", catarticulosCollection ));
			}
			finally 
			{
				// Closing in finally releases the reader even when Fill or an event handler
				// throws; it is null if ExecuteReader itself failed.
				if (reader != null) reader.Close();
				commandWrapper = null;
			}
			return catarticulosCollection;
		}

		/// <summary>
		/// Returns a TList of Catarticulos class.
		/// </summary>
		/// <param name="transactionManager">A <see cref="TransactionManager"/> object.</param>
		/// <param name="parameters">The query parameters.</param>
		/// <param name="orderBy">Query string.</param>
		/// <param name="start">Record number to start at.</param>
		/// <param name="pageLength">Number of records to return.</param>
		/// <param name="count">Number of records that match the criteria.</param>
		/// <returns>Returns a typed collection of Catarticulos objects.</returns>
		/// <remarks>Operators must be capitalized (OR, AND)
		/// Where clause must use Property names not column names</remarks>
		public override TList<Catarticulos> Find(TransactionManager transactionManager, IFilterParameterCollection parameters, string orderBy, int start, int pageLength, out int count)
		{
			
			// A null parameter collection becomes an empty SqlFilterParameterCollection, so the
			// query runs with no filter rather than failing.
			SqlFilterParameterCollection sqlParams = null;
			
			if (parameters == null)
				sqlParams = new SqlFilterParameterCollection();
			else
				sqlParams = parameters.GetParameters();
				
			Database database = new SqlDatabase(_connectionString);

			// This overload receives the column enumeration type, the filter parameters, the order
			// text, start and page length, so building the query and paging it happen here; the
			// stored-procedure flag is not used.
			DbCommand commandWrapper = StoredProcedureProvider.GetCommandWrapper(database, "dbo.catarticulos_Find_Dynamic", typeof(Privenex.ZaltanoAvisos.Entities.CatarticulosColumn), sqlParams, orderBy, start, pageLength);
			
			// Each filter is bound under its own name, DbType and value, in collection order;
			// those names must match what the built command refers to.
			for (int i = 0; i < sqlParams.Count; i++)
			{
				SqlFilterParameter parameter = sqlParams[i];
				database.AddInParameter(commandWrapper, parameter.Name, parameter.DbType, parameter.GetValue());
			}
			
			TList<Catarticulos> catarticulosCollection = new TList<Catarticulos>();
			IDataReader reader = null;
			
			try
			{
				// Call this object's Filling  event handler if it is not null
				this.OnDataRequesting(new CommandEventArgs( commandWrapper, "Find", catarticulosCollection ));
				if (transactionManager != null)
				{			
					reader = Utility.ExecuteReader(transactionManager, commandWrapper);
				}
				else
				{
					reader = Utility.ExecuteReader(database, commandWrapper);
				}
				
				// All rows are kept, from 0 up to Int32.MaxValue, because start and pageLength
				// were already handed to the command builder above.
				CatarticulosProviderBaseCore.Fill(reader, catarticulosCollection, 0, Int32.MaxValue);
				// Unlike the text Find, count defaults to the number of rows read, so with no
				// count result set a list of 7 rows reports 7.
				count = catarticulosCollection.Count;
				
				// A second result set, when present, replaces that default with its first column.
				if (reader.NextResult() && reader.Read())
				{
					count = (int) reader.GetInt32(0);
				}

				// Call this object's Filled event handler if it is not null
				this.OnDataRequested(new CommandEventArgs( commandWrapper, "Find", catarticulosCollection ));
			}
			finally 
			{
				// Runs whether or not reading succeeded, so the reader is never left open by this
				// method.
				if (reader != null) reader.Close();
				commandWrapper = null;
			}
			
			return catarticulosCollection;
			
		}
		
		#endregion
		
		#region GetAll Methods
		 
		/// <summary>
		/// Gets All Catarticulos objects.
		/// </summary>
		/// <param name="transactionManager">A <see cref="TransactionManager"/> object.</param>
		/// <param name="start">Optional. The offset of the first row to return. If not specified or zero, the first row is returned.</param>
		/// <param name="pageLength">Optional. The number of rows to obtain.</param>
		/// <remarks>If both <c>start</c> and <c>pageLength</c> are specified, the SET ROWCOUNT have effect on the query command and the number of records returned will be <c>pageLength - start</c>.
		/// Otherwise, return all catarticulos table records.</remarks>
		/// <param name="count">Number of records that match the criteria.</param>
		/// <returns>Returns a typed collection of Catarticulos objects.</returns>
		public override TList<Catarticulos> GetAll(TransactionManager transactionManager, int start, int pageLength, out int count)
		{
			Database database = new SqlDatabase(_connectionString);
			// The list command takes no parameters; only the transaction choice and paging
			// arguments affect the result.
			DbCommand commandWrapper = StoredProcedureProvider.GetCommandWrapper(database, "dbo.catarticulos_Get_List", _useStoredProcedure);

			IDataReader reader = null;
			
			TList<Catarticulos> catarticulosCollection = new TList<Catarticulos>();

			try
			{
				// Call this object's Filling  event handler if it is not null
				this.OnDataRequesting(new CommandEventArgs( commandWrapper, "GetAll", catarticulosCollection ));
				if (transactionManager != null)
				{			
					reader = Utility.ExecuteReader(transactionManager, commandWrapper);
				}
				else
				{
					reader = Utility.ExecuteReader(database, commandWrapper);
				}
                // Paging is applied while reading, as in the text Find.
                CatarticulosProviderBaseCore.Fill(reader, catarticulosCollection, start, pageLength);
				// Assigned only after Fill succeeds; the value remains -1 unless a second result
				// set supplies a count.
				count = -1;
				if (reader.NextResult() && reader.Read())
				{
					count = (int) reader.GetInt32(0);
				}
				// Call this object's Filled event handler if it is not null
				this.OnDataRequested(new CommandEventArgs( commandWrapper, "GetAll", catarticulosCollection ));
			}
			finally 
			{
				if (reader != null) reader.Close();
				commandWrapper = null;
			}
			return catarticulosCollection;
		}
		#endregion
		
		#region GetPaged Methods
		
		/// <summary>
		/// Gets catarticulos records from the datasource based on the WhereClause and OrderBy parameters.
		/// This method is designed to be used together with the SetPagingParameter method of the DAL.Util class.
		/// </summary>
		/// <param name="transactionManager">A <see cref="TransactionManager"/> object.</param>
		/// <param name="whereClause">The WHERE clause of the SQL to execute.</param>
		/// <param name="orderBy">The ORDER BY clause of the SQL to execute.</param>
		/// <param name="start">Row number at which to start reading.</param>
		/// <param name="pageLength">Number of rows to return.</param>
		/// <param name="count">Out. Number of rows in the DataSource.</param>
		/// <returns>Returns A <see cref="TList&lt;Entities.Catarticulos&gt;"/> instance.</returns>
		public override TList<Catarticulos> GetPaged(TransactionManager transactionManager, string whereClause, string orderBy, int start, int pageLength, out int count)
		{
			Database database = new SqlDatabase(_connectionString);
			DbCommand commandWrapper = StoredProcedureProvider.GetCommandWrapper(database, "dbo.catarticulos_GetPaged", _useStoredProcedure);
			// When the command is text, the SqlUtil.PAGE_INDEX token in its SQL gets a suffix of
			// the first eight hex digits of a new GUID (format "N" gives 32 digits with no
			// hyphens), so each call uses a different name in place of that token.
			// Stored-procedure commands are left unchanged.
			if (commandWrapper.CommandType == CommandType.Text && commandWrapper.CommandText != null)
			{
				commandWrapper.CommandText = commandWrapper.CommandText.Replace(SqlUtil.PAGE_INDEX, SqlUtil.PAGE_INDEX + System.Guid.NewGuid().ToString("N").Substring(0,8));
			}
			// The where clause and order text are passed through unchanged as parameters, unlike
			// the text Find, which parses the clause into column values.
			database.AddInParameter(commandWrapper, "@WhereClause", DbType.String, whereClause);
			database.AddInParameter(commandWrapper, "@OrderBy", DbType.String, orderBy);
			// start goes out as @PageIndex and pageLength as @PageSize exactly as given; no
			// conversion between a row offset and a page number happens here.
			database.AddInParameter(commandWrapper, "@PageIndex", DbType.Int32, start);
			database.AddInParameter(commandWrapper, "@PageSize", DbType.Int32, pageLength);
			
			IDataReader reader = null;
			TList<Catarticulos> catarticulosCollection = new TList<Catarticulos>();
			
			try
			{
				// Call this object's Filling  event handler if it is not null
				this.OnDataRequesting(new CommandEventArgs( commandWrapper, "GetPaged", catarticulosCollection ));
				if (transactionManager != null)
				{			
					reader = Utility.ExecuteReader(transactionManager, commandWrapper);
				}
				else
				{
					reader = Utility.ExecuteReader(database, commandWrapper);
				}

				// Every returned row is kept because the page was already chosen through
				// @PageIndex and @PageSize.
				CatarticulosProviderBaseCore.Fill(reader, catarticulosCollection, 0, Int32.MaxValue);
				// Defaults to the number of rows read; a count result set, if returned, overrides
				// it.
				count = catarticulosCollection.Count;
				
				if (reader.NextResult() && reader.Read())
				{
					count = (int) reader.GetInt32(0);
				}

				// Call this object's Filled event handler if it is not null
				this.OnDataRequested(new CommandEventArgs( commandWrapper, "GetPaged", catarticulosCollection ));
			}
			catch(Exception)
			{
				// Rethrowing with a bare throw keeps the original stack trace; the finally block
				// still closes the reader first.
				throw;
			}
			finally 
			{
				if (reader != null) reader.Close();
				commandWrapper = null;
			}
			return catarticulosCollection;
		}
		#endregion
		 
		#region GetByIdCatalogoIdarticulo
		
		/// <summary>
		/// Gets a row from the Catarticulos table that matches the specified primary key.
		/// </summary>
		/// <param name="transactionManager">A <see cref="TransactionManager"/> object.</param>
		/// <param name="_idCatalogo"></param>
		/// <param name="_idarticulo"></param>
		/// <remarks>Gets rows based on primary key(s)</remarks>		
		/// <returns>An instance of the Catarticulos class that corresponds to the specified primary key value.</returns>
		public override Catarticulos GetByIdCatalogoIdarticulo(TransactionManager transactionManager, string _idCatalogo, string _idarticulo, int start, int pageLength, out int count)
		{
			Database database = new SqlDatabase(_connectionString);
			// Looks up one row by both key values, binding them the same way Delete does.
			DbCommand commandWrapper = StoredProcedureProvider.GetCommandWrapper(database, "dbo.catarticulos_GetByIdCatalogoIdarticulo", _useStoredProcedure);

			database.AddInParameter(commandWrapper, "@IdCatalogo", DbType.String, _idCatalogo);
			database.AddInParameter(commandWrapper, "@Idarticulo", DbType.String, _idarticulo);
			IDataReader reader = null;
			
			
			TList<Catarticulos> catarticulosCollection = new TList<Catarticulos>();

			try
			{
				// Call this object's Filling  event handler if it is not null
				this.OnDataRequesting(new CommandEventArgs( commandWrapper, "GetByIdCatalogoIdarticulo", catarticulosCollection ));
				if (transactionManager != null)
				{			
					reader = Utility.ExecuteReader(transactionManager, commandWrapper);
				}
				else
				{
					reader = Utility.ExecuteReader(database, commandWrapper);
				}
                // The paging arguments are forwarded to Fill even though the lookup targets a
                // single key.
                CatarticulosProviderBaseCore.Fill(reader, catarticulosCollection, start, pageLength);
				count = -1;
				if (reader.NextResult() && reader.Read())
				{
					count = (int) reader.GetInt32(0);
				}
				// Call this object's Filled event handler if it is not null
				this.OnDataRequested(new CommandEventArgs( commandWrapper, "GetByIdCatalogoIdarticulo", catarticulosCollection ));
			}
			finally 
			{
				if (reader != null) reader.Close();
				commandWrapper = null;
			}
			// Decided after the finally block, so the reader is closed before the result is
			// chosen: zero rows return null, exactly one returns that entity, and two or more
			// raise DataException.
			if (catarticulosCollection.Count == 1)
            {
				return catarticulosCollection[0];
			}
            else if (catarticulosCollection.Count == 0)
            {
                return null;
            }
			else
			{
				throw new DataException("Cannot find the unique instance of the class.");
			}
			
		}
		#endregion
		

		#region GetByIdCatalogo
		
		/// <summary>
		/// Gets the rows from the Catarticulos table that match the specified catalogue id.
		/// </summary>
		/// <param name="transactionManager">A <see cref="TransactionManager"/> object.</param>
		/// <param name="_idCatalogo"></param>
		/// <returns>A collection of the Catarticulos rows that belong to the specified catalogue.</returns>
		public override TList<Catarticulos> GetByIdCatalogo(TransactionManager transactionManager, string _idCatalogo, int start, int pageLength, out int count)
		{
			Database database = new SqlDatabase(_connectionString);
			// Only the catalogue half of the key is bound, so every article of that catalogue is
			// returned in a list rather than a single entity.
			DbCommand commandWrapper = StoredProcedureProvider.GetCommandWrapper(database, "dbo.catarticulos_GetByIdCatalogo", _useStoredProcedure);

			database.AddInParameter(commandWrapper, "@IdCatalogo", DbType.String, _idCatalogo);
			IDataReader reader = null;
			
			
			TList<Catarticulos> catarticulosCollection = new TList<Catarticulos>();

			try
			{
				// Call this object's Filling  event handler if it is not null
				this.OnDataRequesting(new CommandEventArgs( commandWrapper, "GetByIdCatalogo", catarticulosCollection ));
				if (transactionManager != null)
				{			
					reader = Utility.ExecuteReader(transactionManager, commandWrapper);
				}
				else
				{
					reader = Utility.ExecuteReader(database, commandWrapper);
				}
                // start and pageLength select the window of the catalogue's rows kept while
                // reading.
                CatarticulosProviderBaseCore.Fill(reader, catarticulosCollection, start, pageLength);
				// -1 unless the command also returns a count result set.
				count = -1;
				if (reader.NextResult() && reader.Read())
				{
					count = (int) reader.GetInt32(0);
				}
				// Call this object's Filled event handler if it is not null
				this.OnDataRequested(new CommandEventArgs( commandWrapper, "GetByIdCatalogo", catarticulosCollection ));
			}
			finally 
			{
				if (reader != null) reader.Close();
				commandWrapper = null;
			}
			return catarticulosCollection;
		}
		#endregion
		
		#region Bulk Insert
		
		/// <summary>
		/// Bulk Inserts a list of entities to the datasource with the SqlBulkCopy object.
		/// </summary>
		/// <param name="transactionManager">A <see cref="TransactionManager"/> object.</param>
		/// <param name="entities">A list of entities.</param>
		public override void BulkInsert(TransactionManager transactionManager, TList<Catarticulos> entities)
		{
			SqlBulkCopy sqlbc = null;
			// The bulk copy joins the caller's transaction only when a manager exists and IsOpen;
			// it then reuses that transaction's connection and SqlTransaction. Otherwise
			// SqlBulkCopy opens its own connection from the connection string, outside any
			// transaction.
			if ((transactionManager != null) && (transactionManager.IsOpen))
			{
                    SqlConnection conn = transactionManager.TransactionObject.Connection as SqlConnection;
                    SqlTransaction trans = transactionManager.TransactionObject as SqlTransaction;
                    // CheckConstraints makes the server check the table's constraints while rows
                    // are inserted.
                    sqlbc = new SqlBulkCopy(conn, SqlBulkCopyOptions.CheckConstraints, trans);
			}
			else
			{
				sqlbc = new SqlBulkCopy(_connectionString, SqlBulkCopyOptions.CheckConstraints);
			}
			// The timeout is in seconds, so a copy may run up to six minutes before SqlBulkCopy
			// gives up.
			sqlbc.BulkCopyTimeout = 360; 
			// The destination is named without a schema, so it resolves against the connection's
			// default schema.
			sqlbc.DestinationTableName = "catarticulos";
			// The in-memory table mirrors the destination's columns with their CLR types: double
			// for the numeric columns, DateTime for fecha and string for the rest.
			DataTable dt = new DataTable();

			DataColumn c;

			// The two key columns are the only ones marked as not allowing DBNull, matching their
			// role as the primary key.
			c = dt.Columns.Add("IdCatalogo", typeof(string));
			c.AllowDBNull = false;
			c = dt.Columns.Add("IDARTICULO", typeof(string));
			c.AllowDBNull = false;
			c = dt.Columns.Add("ncm", typeof(string));
			c.AllowDBNull = true;
			c = dt.Columns.Add("IdUnidad", typeof(string));
			c.AllowDBNull = true;
			c = dt.Columns.Add("Cantidad", typeof(double));
			c.AllowDBNull = true;
			c = dt.Columns.Add("Preciounitario", typeof(double));
			c.AllowDBNull = true;
			c = dt.Columns.Add("Estadistica", typeof(string));
			c.AllowDBNull = true;
			c = dt.Columns.Add("valorrelacionestadistica", typeof(double));
			c.AllowDBNull = true;
			c = dt.Columns.Add("IdPais", typeof(string));
			c.AllowDBNull = true;
			c = dt.Columns.Add("EstadoMerc", typeof(string));
			c.AllowDBNull = true;
			c = dt.Columns.Add("Sufijos", typeof(string));
			c.AllowDBNull = true;
			c = dt.Columns.Add("descripcion", typeof(string));
			c.AllowDBNull = true;
			c = dt.Columns.Add("Biendeuso", typeof(string));
			c.AllowDBNull = true;
			c = dt.Columns.Add("codprorrateo", typeof(string));
			c.AllowDBNull = true;
			c = dt.Columns.Add("insumostemp", typeof(string));
			c.AllowDBNull = true;
			c = dt.Columns.Add("insumosacons", typeof(string));
			c.AllowDBNull = true;
			c = dt.Columns.Add("cancelaciones", typeof(string));
			c.AllowDBNull = true;
			c = dt.Columns.Add("cancCantidad", typeof(string));
			c.AllowDBNull = true;
			c = dt.Columns.Add("cancnroitem", typeof(string));
			c.AllowDBNull = true;
			c = dt.Columns.Add("cancnrosubitem", typeof(string));
			c.AllowDBNull = true;
			c = dt.Columns.Add("deresp", typeof(string));
			c.AllowDBNull = true;
			c = dt.Columns.Add("valorderesp", typeof(string));
			c.AllowDBNull = true;
			c = dt.Columns.Add("lapi", typeof(string));
			c.AllowDBNull = true;
			c = dt.Columns.Add("KGNETO", typeof(double));
			c.AllowDBNull = true;
			c = dt.Columns.Add("FOB", typeof(double));
			c.AllowDBNull = true;
			c = dt.Columns.Add("ITFILLER", typeof(string));
			c.AllowDBNull = true;
			c = dt.Columns.Add("otros", typeof(string));
			c.AllowDBNull = true;
			c = dt.Columns.Add("codigoean", typeof(string));
			c.AllowDBNull = true;
			c = dt.Columns.Add("ArtKgUnitario", typeof(double));
			c.AllowDBNull = true;
			c = dt.Columns.Add("ONCCACategoria", typeof(string));
			c.AllowDBNull = true;
			c = dt.Columns.Add("ONCCACortes", typeof(string));
			c.AllowDBNull = true;
			c = dt.Columns.Add("usuario", typeof(string));
			c.AllowDBNull = true;
			c = dt.Columns.Add("fecha", typeof(System.DateTime));
			c.AllowDBNull = true;
			c = dt.Columns.Add("estado", typeof(string));
			c.AllowDBNull = true;
			c = dt.Columns.Add("idpaisproc", typeof(string));
			c.AllowDBNull = true;
			c = dt.Columns.Add("naladisa", typeof(string));
			c.AllowDBNull = true;
			c = dt.Columns.Add("Descripcion_Maria", typeof(string));
			c.AllowDBNull = true;
			c = dt.Columns.Add("observacion1", typeof(string));
			c.AllowDBNull = true;
			c = dt.Columns.Add("observacion2", typeof(string));
			c.AllowDBNull = true;
			c = dt.Columns.Add("observacion3", typeof(string));
			c.AllowDBNull = true;
			c = dt.Columns.Add("observacion4", typeof(string));
			c.AllowDBNull = true;
			c = dt.Columns.Add("observacion5", typeof(string));
			c.AllowDBNull = true;
			c = dt.Columns.Add("observacion6", typeof(string));
			c.AllowDBNull = true;
			c = dt.Columns.Add("observacion7", typeof(string));
			c.AllowDBNull = true;
			c = dt.Columns.Add("observacion8", typeof(string));
			c.AllowDBNull = true;
			c = dt.Columns.Add("observacion9", typeof(string));
			c.AllowDBNull = true;
			
			// Each mapping pairs a DataTable column with a destination column of the identical
			// name; renaming either side requires changing the column definition above, this
			// mapping and the row assignments below together.
			sqlbc.ColumnMappings.Add("IdCatalogo", "IdCatalogo");
			sqlbc.ColumnMappings.Add("IDARTICULO", "IDARTICULO");
			sqlbc.ColumnMappings.Add("ncm", "ncm");
			sqlbc.ColumnMappings.Add("IdUnidad", "IdUnidad");
			sqlbc.ColumnMappings.Add("Cantidad", "Cantidad");
			sqlbc.ColumnMappings.Add("Preciounitario", "Preciounitario");
			sqlbc.ColumnMappings.Add("Estadistica", "Estadistica");
			sqlbc.ColumnMappings.Add("valorrelacionestadistica", "valorrelacionestadistica");
			sqlbc.ColumnMappings.Add("IdPais", "IdPais");
			sqlbc.ColumnMappings.Add("EstadoMerc", "EstadoMerc");
			sqlbc.ColumnMappings.Add("Sufijos", "Sufijos");
			sqlbc.ColumnMappings.Add("descripcion", "descripcion");
			sqlbc.ColumnMappings.Add("Biendeuso", "Biendeuso");
			sqlbc.ColumnMappings.Add("codprorrateo", "codprorrateo");
			sqlbc.ColumnMappings.Add("insumostemp", "insumostemp");
			sqlbc.ColumnMappings.Add("insumosacons", "insumosacons");
			sqlbc.ColumnMappings.Add("cancelaciones", "cancelaciones");
			sqlbc.ColumnMappings.Add("cancCantidad", "cancCantidad");
			sqlbc.ColumnMappings.Add("cancnroitem", "cancnroitem");
			sqlbc.ColumnMappings.Add("cancnrosubitem", "cancnrosubitem");
			sqlbc.ColumnMappings.Add("deresp", "deresp");
			sqlbc.ColumnMappings.Add("valorderesp", "valorderesp");
			sqlbc.ColumnMappings.Add("lapi", "lapi");
			sqlbc.ColumnMappings.Add("KGNETO", "KGNETO");
			sqlbc.ColumnMappings.Add("FOB", "FOB");
			sqlbc.ColumnMappings.Add("ITFILLER", "ITFILLER");
			sqlbc.ColumnMappings.Add("otros", "otros");
			sqlbc.ColumnMappings.Add("codigoean", "codigoean");
			sqlbc.ColumnMappings.Add("ArtKgUnitario", "ArtKgUnitario");
			sqlbc.ColumnMappings.Add("ONCCACategoria", "ONCCACategoria");
			sqlbc.ColumnMappings.Add("ONCCACortes", "ONCCACortes");
			sqlbc.ColumnMappings.Add("usuario", "usuario");
			sqlbc.ColumnMappings.Add("fecha", "fecha");
			sqlbc.ColumnMappings.Add("estado", "estado");
			sqlbc.ColumnMappings.Add("idpaisproc", "idpaisproc");
			sqlbc.ColumnMappings.Add("naladisa", "naladisa");
			sqlbc.ColumnMappings.Add("Descripcion_Maria", "Descripcion_Maria");
			sqlbc.ColumnMappings.Add("observacion1", "observacion1");
			sqlbc.ColumnMappings.Add("observacion2", "observacion2");
			sqlbc.ColumnMappings.Add("observacion3", "observacion3");
			sqlbc.ColumnMappings.Add("observacion4", "observacion4");
			sqlbc.ColumnMappings.Add("observacion5", "observacion5");
			sqlbc.ColumnMappings.Add("observacion6", "observacion6");
			sqlbc.ColumnMappings.Add("observacion7", "observacion7");
			sqlbc.ColumnMappings.Add("observacion8", "observacion8");
			sqlbc.ColumnMappings.Add("observacion9", "observacion9");
			DataRow dr;
			// Only entities in the Added state are copied; unchanged, modified or deleted ones are
			// skipped, so a list of five with two Added sends two rows.
			foreach (Catarticulos entity in entities)
			{
				if (entity.EntityState == EntityState.Added)
				{
					dr = dt.NewRow();
					dr["IdCatalogo"] = entity.IdCatalogo;
					dr["IDARTICULO"] = entity.Idarticulo;
					dr["ncm"] = entity.Ncm;
					dr["IdUnidad"] = entity.IdUnidad;
					// Nullable values become DBNull when empty, because a DataRow cell holds
					// DBNull rather than a null Nullable; string properties are assigned directly.
					dr["Cantidad"] = entity.Cantidad.HasValue ? (object) entity.Cantidad : DBNull.Value;
					dr["Preciounitario"] = entity.Preciounitario.HasValue ? (object) entity.Preciounitario : DBNull.Value;
					dr["Estadistica"] = entity.Estadistica;
					dr["valorrelacionestadistica"] = entity.Valorrelacionestadistica.HasValue ? (object) entity.Valorrelacionestadistica : DBNull.Value;
					dr["IdPais"] = entity.IdPais;
					dr["EstadoMerc"] = entity.EstadoMerc;
					dr["Sufijos"] = entity.Sufijos;
					dr["descripcion"] = entity.Descripcion;
					dr["Biendeuso"] = entity.Biendeuso;
					dr["codprorrateo"] = entity.Codprorrateo;
					dr["insumostemp"] = entity.Insumostemp;
					dr["insumosacons"] = entity.Insumosacons;
					dr["cancelaciones"] = entity.Cancelaciones;
					dr["cancCantidad"] = entity.CancCantidad;
					dr["cancnroitem"] = entity.Cancnroitem;
					dr["cancnrosubitem"] = entity.Cancnrosubitem;
					dr["deresp"] = entity.Deresp;
					dr["valorderesp"] = entity.Valorderesp;
					dr["lapi"] = entity.Lapi;
					dr["KGNETO"] = entity.Kgneto.HasValue ? (object) entity.Kgneto : DBNull.Value;
					dr["FOB"] = entity.Fob.HasValue ? (object) entity.Fob : DBNull.Value;
					dr["ITFILLER"] = entity.Itfiller;
					dr["otros"] = entity.Otros;
					dr["codigoean"] = entity.Codigoean;
					dr["ArtKgUnitario"] = entity.ArtKgUnitario.HasValue ? (object) entity.ArtKgUnitario : DBNull.Value;
					dr["ONCCACategoria"] = entity.OnccaCategoria;
					dr["ONCCACortes"] = entity.OnccaCortes;
					dr["usuario"] = entity.Usuario;
					// The nullable date follows the same rule: a missing value is stored as
					// DBNull.
					dr["fecha"] = entity.Fecha.HasValue ? (object) entity.Fecha : DBNull.Value;
					dr["estado"] = entity.Estado;
					dr["idpaisproc"] = entity.Idpaisproc;
					dr["naladisa"] = entity.Naladisa;
					dr["Descripcion_Maria"] = entity.DescripcionMaria;
					dr["observacion1"] = entity.Observacion1;
					dr["observacion2"] = entity.Observacion2;
					dr["observacion3"] = entity.Observacion3;
					dr["observacion4"] = entity.Observacion4;
					dr["observacion5"] = entity.Observacion5;
					dr["observacion6"] = entity.Observacion6;
					dr["observacion7"] = entity.Observacion7;
					dr["observacion8"] = entity.Observacion8;
					dr["observacion9"] = entity.Observacion9;
					// Rows are only collected here; nothing reaches the server until
					// WriteToServer.
					dt.Rows.Add(dr);
				}
			}
			
			try
			{
				// All collected rows are sent in one WriteToServer call; if it throws, Close still
				// runs and the exception propagates.
				sqlbc.WriteToServer(dt);
			}
			finally
			{
				sqlbc.Close();
			}
			
			// This loop is reached only after a successful copy, so a failed copy leaves the
			// entities in the Added state, and calling the method again would include them again.
			foreach (Catarticulos entity in entities)
			{
				if (entity.EntityState == EntityState.Added)
				{
					// AcceptChanges marks each copied entity as saved; the state test repeats the
					// first loop's test so exactly the copied entities are accepted.
					entity.AcceptChanges();
				}
			}
		}
		
		#endregion
		
		#region Insert Methods
		
		/// <summary>
		/// Saves a row to the Catarticulos.
		/// </summary>
		/// <remarks>Returns a value if the Insert is successful.</remarks>
		/// <param name="transactionManager">A <see cref="TransactionManager"/> object.</param>
		/// <param name="entity">Catarticulos</param>
		/// <returns>Returns true if the Insert is successful.</returns>
		public override bool Insert(TransactionManager transactionManager, Catarticulos entity)
		{
			Database database = new SqlDatabase(_connectionString);
			// The insert command is built the same way as the other operations, with the
			// stored-procedure flag deciding its form.
			DbCommand commandWrapper = StoredProcedureProvider.GetCommandWrapper(database, "dbo.catarticulos_Insert", _useStoredProcedure);

			// One parameter per column, taken from the entity; both key values are sent as given
			// with no check for null.
			database.AddInParameter(commandWrapper, "@IdCatalogo", DbType.String, entity.IdCatalogo);
			database.AddInParameter(commandWrapper, "@Idarticulo", DbType.String, entity.Idarticulo);
			database.AddInParameter(commandWrapper, "@Ncm", DbType.String, entity.Ncm);
			database.AddInParameter(commandWrapper, "@IdUnidad", DbType.String, entity.IdUnidad);
			// Nullable numeric and date properties are sent as DBNull when they have no value, for
			// example a Cantidad with no value becomes a database NULL.
			database.AddInParameter(commandWrapper, "@Cantidad", DbType.Double, entity.Cantidad.HasValue ? (object) entity.Cantidad : DBNull.Value);
			database.AddInParameter(commandWrapper, "@Preciounitario", DbType.Double, entity.Preciounitario.HasValue ? (object) entity.Preciounitario : DBNull.Value);
			database.AddInParameter(commandWrapper, "@Estadistica", DbType.String, entity.Estadistica);
			database.AddInParameter(commandWrapper, "@Valorrelacionestadistica", DbType.Double, entity.Valorrelacionestadistica.HasValue ? (object) entity.Valorrelacionestadistica : DBNull.Value);
			database.AddInParameter(commandWrapper, "@IdPais", DbType.String, entity.IdPais);
			database.AddInParameter(commandWrapper, "@EstadoMerc", DbType.String, entity.EstadoMerc);
			database.AddInParameter(commandWrapper, "@Sufijos", DbType.String, entity.Sufijos);
			database.AddInParameter(commandWrapper, "@Descripcion", DbType.String, entity.Descripcion);
			database.AddInParameter(commandWrapper, "@Biendeuso", DbType.String, entity.Biendeuso);
			database.AddInParameter(commandWrapper, "@Codprorrateo", DbType.String, entity.Codprorrateo);
			database.AddInParameter(commandWrapper, "@Insumostemp", DbType.String, entity.Insumostemp);
			database.AddInParameter(commandWrapper, "@Insumosacons", DbType.String, entity.Insumosacons);
			database.AddInParameter(commandWrapper, "@Cancelaciones", DbType.String, entity.Cancelaciones);
			database.AddInParameter(commandWrapper, "@CancCantidad", DbType.String, entity.CancCantidad);
			database.AddInParameter(commandWrapper, "@Cancnroitem", DbType.String, entity.Cancnroitem);
			database.AddInParameter(commandWrapper, "@Cancnrosubitem", DbType.String, entity.Cancnrosubitem);
			database.AddInParameter(commandWrapper, "@Deresp", DbType.String, entity.Deresp);
			database.AddInParameter(commandWrapper, "@Valorderesp", DbType.String, entity.Valorderesp);
			database.AddInParameter(commandWrapper, "@Lapi", DbType.String, entity.Lapi);
			database.AddInParameter(commandWrapper, "@Kgneto", DbType.Double, entity.Kgneto.HasValue ? (object) entity.Kgneto : DBNull.Value);
			database.AddInParameter(commandWrapper, "@Fob", DbType.Double, entity.Fob.HasValue ? (object) entity.Fob : DBNull.Value);
			database.AddInParameter(commandWrapper, "@Itfiller", DbType.String, entity.Itfiller);
			database.AddInParameter(commandWrapper, "@Otros", DbType.String, entity.Otros);
			database.AddInParameter(commandWrapper, "@Codigoean", DbType.String, entity.Codigoean);
			database.AddInParameter(commandWrapper, "@ArtKgUnitario", DbType.Double, entity.ArtKgUnitario.HasValue ? (object) entity.ArtKgUnitario : DBNull.Value);
			// These columns are bound as AnsiString, the others as String, matching the same
			// declarations used in Find and Update.
			database.AddInParameter(commandWrapper, "@OnccaCategoria", DbType.AnsiString, entity.OnccaCategoria);
			database.AddInParameter(commandWrapper, "@OnccaCortes", DbType.AnsiString, entity.OnccaCortes);
			database.AddInParameter(commandWrapper, "@Usuario", DbType.AnsiString, entity.Usuario);
			database.AddInParameter(commandWrapper, "@Fecha", DbType.DateTime, entity.Fecha.HasValue ? (object) entity.Fecha : DBNull.Value);
			database.AddInParameter(commandWrapper, "@Estado", DbType.AnsiString, entity.Estado);
			database.AddInParameter(commandWrapper, "@Idpaisproc", DbType.AnsiString, entity.Idpaisproc);
			database.AddInParameter(commandWrapper, "@Naladisa", DbType.AnsiString, entity.Naladisa);
			database.AddInParameter(commandWrapper, "@DescripcionMaria", DbType.String, entity.DescripcionMaria);
			database.AddInParameter(commandWrapper, "@Observacion1", DbType.String, entity.Observacion1);
			database.AddInParameter(commandWrapper, "@Observacion2", DbType.String, entity.Observacion2);
			database.AddInParameter(commandWrapper, "@Observacion3", DbType.String, entity.Observacion3);
			database.AddInParameter(commandWrapper, "@Observacion4", DbType.String, entity.Observacion4);
			database.AddInParameter(commandWrapper, "@Observacion5", DbType.String, entity.Observacion5);
			database.AddInParameter(commandWrapper, "@Observacion6", DbType.String, entity.Observacion6);
			database.AddInParameter(commandWrapper, "@Observacion7", DbType.String, entity.Observacion7);
			database.AddInParameter(commandWrapper, "@Observacion8", DbType.String, entity.Observacion8);
			database.AddInParameter(commandWrapper, "@Observacion9", DbType.String, entity.Observacion9);

			// Holds the affected-row count returned by ExecuteNonQuery.
			int _result = 0;
			
			// Listeners receive the command and the entity before the insert runs.
			this.OnDataRequesting(new CommandEventArgs(commandWrapper, "Insert", entity));
			if (transactionManager != null)
			{			
				_result = Utility.ExecuteNonQuery(transactionManager, commandWrapper);
			}
			else
			{
				_result = Utility.ExecuteNonQuery(database, commandWrapper);
			}
			
			// Copying the current key into the original key fields means a later Update sends
			// these values as @OriginalIdCatalogo and @OriginalIdarticulo. This step and
			// AcceptChanges run whatever row count came back, as long as the command did not
			// throw.
			entity.OriginalIdCatalogo = entity.IdCatalogo;
			entity.OriginalIdarticulo = entity.Idarticulo;
			entity.AcceptChanges();
			this.OnDataRequested(new CommandEventArgs(commandWrapper, "Insert", entity));
			// The same count-to-boolean rule as Delete: any nonzero count gives true.
			return Convert.ToBoolean(_result);
		}
		#endregion
        
		#region Update Methods
		
		/// <summary>
		/// Updates a row in the Catarticulos.
		/// </summary>
		/// <remarks>Returns true if the update is successful.</remarks>
		/// <param name="transactionManager">A <see cref="TransactionManager"/> object.</param>
		/// <param name="entity">Catarticulos</param>
		/// <returns>Returns true if the Update is successful.</returns>
		public override bool Update(TransactionManager transactionManager, Catarticulos entity)
		{
			Database database = new SqlDatabase(_connectionString);
			// The update command takes the full column set plus the two original key values.
			DbCommand commandWrapper = StoredProcedureProvider.GetCommandWrapper(database, "dbo.catarticulos_Update", _useStoredProcedure);

			// Each key column is sent twice, as its current value and as its value from the last
			// load or save, which lets the command tell the stored key apart from a possibly
			// edited one.
			database.AddInParameter(commandWrapper, "@IdCatalogo", DbType.String, entity.IdCatalogo);
			database.AddInParameter(commandWrapper, "@OriginalIdCatalogo", DbType.String, entity.OriginalIdCatalogo);
			database.AddInParameter(commandWrapper, "@Idarticulo", DbType.String, entity.Idarticulo);
			database.AddInParameter(commandWrapper, "@OriginalIdarticulo", DbType.String, entity.OriginalIdarticulo);
			database.AddInParameter(commandWrapper, "@Ncm", DbType.String, entity.Ncm);
			database.AddInParameter(commandWrapper, "@IdUnidad", DbType.String, entity.IdUnidad);
			// Nullable values follow the same DBNull rule as Insert.
			database.AddInParameter(commandWrapper, "@Cantidad", DbType.Double, entity.Cantidad.HasValue ? (object) entity.Cantidad : DBNull.Value);
			database.AddInParameter(commandWrapper, "@Preciounitario", DbType.Double, entity.Preciounitario.HasValue ? (object) entity.Preciounitario : DBNull.Value);
			database.AddInParameter(commandWrapper, "@Estadistica", DbType.String, entity.Estadistica);
			database.AddInParameter(commandWrapper, "@Valorrelacionestadistica", DbType.Double, entity.Valorrelacionestadistica.HasValue ? (object) entity.Valorrelacionestadistica : DBNull.Value);
			database.AddInParameter(commandWrapper, "@IdPais", DbType.String, entity.IdPais);
			database.AddInParameter(commandWrapper, "@EstadoMerc", DbType.String, entity.EstadoMerc);
			database.AddInParameter(commandWrapper, "@Sufijos", DbType.String, entity.Sufijos);
			database.AddInParameter(commandWrapper, "@Descripcion", DbType.String, entity.Descripcion);
			database.AddInParameter(commandWrapper, "@Biendeuso", DbType.String, entity.Biendeuso);
			database.AddInParameter(commandWrapper, "@Codprorrateo", DbType.String, entity.Codprorrateo);
			database.AddInParameter(commandWrapper, "@Insumostemp", DbType.String, entity.Insumostemp);
			database.AddInParameter(commandWrapper, "@Insumosacons", DbType.String, entity.Insumosacons);
			database.AddInParameter(commandWrapper, "@Cancelaciones", DbType.String, entity.Cancelaciones);
			database.AddInParameter(commandWrapper, "@CancCantidad", DbType.String, entity.CancCantidad);
			database.AddInParameter(commandWrapper, "@Cancnroitem", DbType.String, entity.Cancnroitem);
			database.AddInParameter(commandWrapper, "@Cancnrosubitem", DbType.String, entity.Cancnrosubitem);
			database.AddInParameter(commandWrapper, "@Deresp", DbType.String, entity.Deresp);
			database.AddInParameter(commandWrapper, "@Valorderesp", DbType.String, entity.Valorderesp);
			database.AddInParameter(commandWrapper, "@Lapi", DbType.String, entity.Lapi);
			database.AddInParameter(commandWrapper, "@Kgneto", DbType.Double, entity.Kgneto.HasValue ? (object) entity.Kgneto : DBNull.Value);
			database.AddInParameter(commandWrapper, "@Fob", DbType.Double, entity.Fob.HasValue ? (object) entity.Fob : DBNull.Value);
			database.AddInParameter(commandWrapper, "@Itfiller", DbType.String, entity.Itfiller);
			database.AddInParameter(commandWrapper, "@Otros", DbType.String, entity.Otros);
			database.AddInParameter(commandWrapper, "@Codigoean", DbType.String, entity.Codigoean);
			database.AddInParameter(commandWrapper, "@ArtKgUnitario", DbType.Double, entity.ArtKgUnitario.HasValue ? (object) entity.ArtKgUnitario : DBNull.Value);
			database.AddInParameter(commandWrapper, "@OnccaCategoria", DbType.AnsiString, entity.OnccaCategoria);
			database.AddInParameter(commandWrapper, "@OnccaCortes", DbType.AnsiString, entity.OnccaCortes);
			database.AddInParameter(commandWrapper, "@Usuario", DbType.AnsiString, entity.Usuario);
			database.AddInParameter(commandWrapper, "@Fecha", DbType.DateTime, entity.Fecha.HasValue ? (object) entity.Fecha : DBNull.Value);
			database.AddInParameter(commandWrapper, "@Estado", DbType.AnsiString, entity.Estado);
			database.AddInParameter(commandWrapper, "@Idpaisproc", DbType.AnsiString, entity.Idpaisproc);
			database.AddInParameter(commandWrapper, "@Naladisa", DbType.AnsiString, entity.Naladisa);
			database.AddInParameter(commandWrapper, "@DescripcionMaria", DbType.String, entity.DescripcionMaria);
			database.AddInParameter(commandWrapper, "@Observacion1", DbType.String, entity.Observacion1);
			database.AddInParameter(commandWrapper, "@Observacion2", DbType.String, entity.Observacion2);
			database.AddInParameter(commandWrapper, "@Observacion3", DbType.String, entity.Observacion3);
			database.AddInParameter(commandWrapper, "@Observacion4", DbType.String, entity.Observacion4);
			database.AddInParameter(commandWrapper, "@Observacion5", DbType.String, entity.Observacion5);
			database.AddInParameter(commandWrapper, "@Observacion6", DbType.String, entity.Observacion6);
			database.AddInParameter(commandWrapper, "@Observacion7", DbType.String, entity.Observacion7);
			database.AddInParameter(commandWrapper, "@Observacion8", DbType.String, entity.Observacion8);
			database.AddInParameter(commandWrapper, "@Observacion9", DbType.String, entity.Observacion9);
			
			// Holds the affected-row count for the boolean result.
			int _result = 0;
			this.OnDataRequesting(new CommandEventArgs(commandWrapper, "Update", entity));
			if (transactionManager != null)
			{			
				// Runs inside the caller's transaction when a manager is given, otherwise on its
				// own.
				_result = Utility.ExecuteNonQuery(transactionManager, commandWrapper);
			}
			else
			{
				_result = Utility.ExecuteNonQuery(database, commandWrapper);
			}
            
            // The entity's tracking key is released before its original key fields are overwritten
            // below, so the key passed to StopTracking is the one the entity carried into this
            // call.
            if (DataRepository.Provider.EnableEntityTracking)
            {
			    EntityManager.StopTracking(entity.EntityTrackingKey);
            }
            
			// After a successful update the current key becomes the original key, so the next
			// Update locates the row by the key just written.
			entity.OriginalIdCatalogo = entity.IdCatalogo;
			entity.OriginalIdarticulo = entity.Idarticulo;
			// AcceptChanges runs whatever the row count, once execution has returned normally.
			entity.AcceptChanges();
			this.OnDataRequested(new CommandEventArgs(commandWrapper, "Update", entity));
			// True for any nonzero affected-row count, false for zero.
			return Convert.ToBoolean(_result);
			
		}
		#endregion
		#endregion
	}
}
