#region Using Directives

using System;
using System.Data;
using System.Data.SqlClient;
using System.Data.Common;
using System.Collections.Generic;
using System.Text;
using System.ComponentModel;
using Privenex.ZaltanoAvisos.Entities;
using Privenex.ZaltanoAvisos.Data;
using Privenex.ZaltanoAvisos.Data.Bases;

#endregion

namespace Privenex.ZaltanoAvisos.Data.Bases
{
	#region CatarticulosProviderBaseCore
	
	/// <summary>
	/// This class is the Data Access Logic Component (DAL) base class for encapsulating all data access methods and functionality
	/// for the <see cref="Catarticulos"/> object which provides the ability to load, save, update, delete, and search <c>Catarticulos</c> records to and from the database.
	/// </summary>	
	public abstract class CatarticulosProviderBaseCore : EntityProviderBase<Privenex.ZaltanoAvisos.Entities.Catarticulos, Privenex.ZaltanoAvisos.Entities.CatarticulosKey>
	{

		#region Delete Methods
				
		/// <summary>
		///	Deletes a record from the 'dbo.CATARTICULOS' table through an unique index.
		/// </summary>
		/// <remarks>
		///		Deterministic (same input, always same output: 1 in 1 out)  
		/// </remarks>
		/// <param name="transactionManager">A <see cref="Privenex.ZaltanoAvisos.Data.TransactionManager"/> instance.</param>
		/// <param name="_idCatalogo"></param>
		/// <param name="_idarticulo"></param>
		/// <returns>Returns true if operation successful otherwise false.</returns>
		public abstract bool Delete(TransactionManager transactionManager, string _idCatalogo, string _idarticulo);

		#endregion Delete Methods

		#region Delete By Deep Methods
		
		#endregion 
		
		#region Get By Foreign Key Functions
		
		#endregion
		
		#region Get By Index Functions
				
		/// <summary>
		/// 	Gets rows from the datasource based on the primary key PK_CATARTICULOS index.
		/// </summary>
		/// <param name="transactionManager">A <see cref="Privenex.ZaltanoAvisos.Data.TransactionManager"/> instance.</param>
		/// <param name="_idCatalogo"></param>
		/// <param name="_idarticulo"></param>
		/// <param name="start">Row number at which to start reading.</param>
		/// <param name="pageLength">Number of rows to return.</param>
		/// <param name="count">Number of rows in the DataSource.</param>
		/// <remarks>
		///		Deterministic (same input, always same output: 1 in 1 out) 
		/// </remarks>
		/// <returns>An instance of the <see cref="Privenex.ZaltanoAvisos.Entities.Catarticulos"/> class.</returns>
		public abstract Privenex.ZaltanoAvisos.Entities.Catarticulos GetByIdCatalogoIdarticulo(TransactionManager transactionManager, string _idCatalogo, string _idarticulo, int start, int pageLength, out int count);
						
		/// <summary>
		/// 	Find rows from the datasource based on the PRIMARYKEY index - IdCatalogo.
		/// </summary>
		/// <param name="transactionManager">A <see cref="Privenex.ZaltanoAvisos.Data.TransactionManager"/> instance.</param>
		/// <param name="_idCatalogo"></param>
		/// <param name="start">Row number at which to start reading.</param>
		/// <param name="pageLength">Number of rows to return.</param>
		/// <param name="count">Number of rows in the DataSource.</param>
		/// <returns>A list of <see cref="Privenex.ZaltanoAvisos.Entities.Catarticulos"/> objects.</returns>
		/// <remarks>
		///		Deterministic (same input, always same output: N in N out)
		/// </remarks>
		public abstract Privenex.ZaltanoAvisos.Entities.TList<Privenex.ZaltanoAvisos.Entities.Catarticulos> GetByIdCatalogo(TransactionManager transactionManager, string _idCatalogo, int start, int pageLength, out int count);
						
		#endregion
		
		#region Override Methods
		
		/// <summary>
		///	Deletes a record from the 'dbo.CATARTICULOS' table using the CatarticulosKey key.
		/// </summary>
		/// <remarks>
		///		Deterministic (same input, always same output: 1 in 1 out)  
		/// </remarks>
		/// <param name="transactionManager">A <see cref="Privenex.ZaltanoAvisos.Data.TransactionManager"/> instance.</param>
		/// <param name="key">Entity primary key</param>
		/// <returns>Returns true if operation successful otherwise false.</returns>
		public override bool Delete(TransactionManager transactionManager, Privenex.ZaltanoAvisos.Entities.CatarticulosKey key)
		{
			// Both key parts are passed on as they are; a null key throws before the database is
			// reached.
			return Delete( transactionManager, key.IdCatalogo, key.Idarticulo);
		}
		
		/// <summary>
		/// 	Deletes a row from the DataSource.
		/// </summary>
		/// <param name="_idCatalogo"></param>
		/// <param name="_idarticulo"></param>
		/// <remarks>
		///		Deterministic (same input, always same output: 1 in 1 out)
		/// </remarks>
		/// <returns>Returns true if operation successful otherwise false.</returns>
		public bool Delete(string _idCatalogo, string _idarticulo)
		{
			// A null transaction manager is passed so the delete runs outside any caller's
			// transaction.
			return Delete(null, _idCatalogo, _idarticulo);
		}
				
		/// <summary>
		/// 	Returns an instance of the <see cref="Privenex.ZaltanoAvisos.Entities.Catarticulos"/> class
		/// 	using the entity's key fields.
		/// </summary>
		/// <param name="transactionManager">A <see cref="Privenex.ZaltanoAvisos.Data.TransactionManager"/> instance.</param>
		/// <param name="key">Entity primary key</param>
		/// <param name="start">Row number at which to start reading.</param>
		/// <param name="pageLength">Number of rows to return.</param>
		/// <remarks>
		///		Deterministic (same input, always same output: 1 in 1 out)
		/// </remarks>
		/// <returns>An entity instance.</returns>
		public override Privenex.ZaltanoAvisos.Entities.Catarticulos Get(TransactionManager transactionManager, Privenex.ZaltanoAvisos.Entities.CatarticulosKey key, int start, int pageLength)
		{
			return GetByIdCatalogoIdarticulo(transactionManager, key.IdCatalogo, key.Idarticulo, start, pageLength);
		}
						
		#endregion	
		
		#region Get By Hierarchical Functions
		
		#endregion
		
		#region Get By Many To Many Functions
				
		#endregion
		
		#region Get Paged Methods
		
		/// <summary>
		/// 	Gets rows from the datasource based on the primary key PK_CATARTICULOS index.
		/// </summary>
		/// <param name="_idCatalogo"></param>
		/// <param name="_idarticulo"></param>
		/// <remarks>
		///		Deterministic (same input, always same output: 1 in 1 out) 
		/// </remarks>
		/// <returns>An instance of the <see cref="Privenex.ZaltanoAvisos.Entities.Catarticulos"/> class.</returns>
		public Privenex.ZaltanoAvisos.Entities.Catarticulos GetByIdCatalogoIdarticulo(string _idCatalogo, string _idarticulo)
		{
			// The count is required by the abstract overload but discarded here; starting at 0
			// with int.MaxValue asks for every matching row.
			int count = -1;
			return GetByIdCatalogoIdarticulo(null, _idCatalogo, _idarticulo, 0, int.MaxValue, out count);
		}
		
		/// <summary>
		/// 	Gets rows from the datasource based on the primary key PK_CATARTICULOS index.
		/// </summary>
		/// <param name="_idCatalogo"></param>
		/// <param name="_idarticulo"></param>
		/// <param name="start">Row number at which to start reading.</param>
		/// <param name="pageLength">Number of rows to return.</param>
		/// <remarks>
		///		Deterministic (same input, always same output: 1 in 1 out) 
		/// </remarks>
		/// <returns>An instance of the <see cref="Privenex.ZaltanoAvisos.Entities.Catarticulos"/> class.</returns>
		public Privenex.ZaltanoAvisos.Entities.Catarticulos GetByIdCatalogoIdarticulo(string _idCatalogo, string _idarticulo, int start, int pageLength)
		{
			int count = -1;
			return GetByIdCatalogoIdarticulo(null, _idCatalogo, _idarticulo, start, pageLength, out count);
		}

		/// <summary>
		/// 	Gets rows from the datasource based on the primary key PK_CATARTICULOS index.
		/// </summary>
		/// <param name="transactionManager">A <see cref="Privenex.ZaltanoAvisos.Data.TransactionManager"/> instance.</param>
		/// <param name="_idCatalogo"></param>
		/// <param name="_idarticulo"></param>
		/// <remarks>
		///		Deterministic (same input, always same output: 1 in 1 out) 
		/// </remarks>
		/// <returns>An instance of the <see cref="Privenex.ZaltanoAvisos.Entities.Catarticulos"/> class.</returns>
		public Privenex.ZaltanoAvisos.Entities.Catarticulos GetByIdCatalogoIdarticulo(TransactionManager transactionManager, string _idCatalogo, string _idarticulo)
		{
			int count = -1;
			return GetByIdCatalogoIdarticulo(transactionManager, _idCatalogo, _idarticulo, 0, int.MaxValue, out count);
		}
		
		/// <summary>
		/// 	Gets rows from the datasource based on the primary key PK_CATARTICULOS index.
		/// </summary>
		/// <param name="transactionManager">A <see cref="Privenex.ZaltanoAvisos.Data.TransactionManager"/> instance.</param>
		/// <param name="_idCatalogo"></param>
		/// <param name="_idarticulo"></param>
		/// <param name="start">Row number at which to start reading.</param>
		/// <param name="pageLength">Number of rows to return.</param>
		/// <remarks>
		///		Deterministic (same input, always same output: 1 in 1 out) 
		/// </remarks>
		/// <returns>An instance of the <see cref="Privenex.ZaltanoAvisos.Entities.Catarticulos"/> class.</returns>
		public Privenex.ZaltanoAvisos.Entities.Catarticulos GetByIdCatalogoIdarticulo(TransactionManager transactionManager, string _idCatalogo, string _idarticulo, int start, int pageLength)
		{
			int count = -1;
			return GetByIdCatalogoIdarticulo(transactionManager, _idCatalogo, _idarticulo, start, pageLength, out count);
		}
						
		/// <summary>
		/// 	Gets rows from the datasource based on the primary key PK_CATARTICULOS index.
		/// </summary>
		/// <param name="_idCatalogo"></param>
		/// <param name="_idarticulo"></param>
		/// <param name="start">Row number at which to start reading.</param>
		/// <param name="pageLength">Number of rows to return.</param>
		/// <param name="count">out parameter to get total records for query</param>
		/// <remarks>
		///		Deterministic (same input, always same output: 1 in 1 out) 
		/// </remarks>
		/// <returns>An instance of the <see cref="Privenex.ZaltanoAvisos.Entities.Catarticulos"/> object.</returns>
		public Privenex.ZaltanoAvisos.Entities.Catarticulos GetByIdCatalogoIdarticulo(string _idCatalogo, string _idarticulo, int start, int pageLength, out int count)
		{
			// Same lookup with no transaction, but the total count is handed back to the caller.
			return GetByIdCatalogoIdarticulo(null, _idCatalogo, _idarticulo, start, pageLength, out count);
		}
		/// <summary>
		/// 	Find rows from the datasource based on the PRIMARYKEY index - IdCatalogo.
		/// </summary>
		/// <param name="_idCatalogo"></param>
		/// <remarks>
		///		Deterministic (same input, always same output: N in N out)
		/// </remarks>
		/// <returns>A list of <see cref="Privenex.ZaltanoAvisos.Entities.Catarticulos"/> objects.</returns>
		public Privenex.ZaltanoAvisos.Entities.TList<Privenex.ZaltanoAvisos.Entities.Catarticulos> GetByIdCatalogo(string _idCatalogo)
		{
			int count = -1;
			// Returns every article of the catalogue in one list, with no paging.
			return GetByIdCatalogo(null, _idCatalogo, 0, int.MaxValue, out count);
		}
		
		/// <summary>
		/// 	Find rows from the datasource based on the PRIMARYKEY index - IdCatalogo.
		/// </summary>
		/// <param name="_idCatalogo"></param>
		/// <param name="start">Row number at which to start reading.</param>
		/// <param name="pageLength">Number of rows to return.</param>
		/// <remarks>
		///		Deterministic (same input, always same output: N in N out)
		/// </remarks>
		/// <returns>A list of <see cref="Privenex.ZaltanoAvisos.Entities.Catarticulos"/> objects.</returns>
		public Privenex.ZaltanoAvisos.Entities.TList<Privenex.ZaltanoAvisos.Entities.Catarticulos> GetByIdCatalogo(string _idCatalogo, int start, int pageLength)
		{
			int count = -1;
			return GetByIdCatalogo(null, _idCatalogo, start, pageLength, out count);
		}

		/// <summary>
		/// 	Find rows from the datasource based on the PRIMARYKEY index - IdCatalogo.
		/// </summary>
		/// <param name="transactionManager">A <see cref="Privenex.ZaltanoAvisos.Data.TransactionManager"/> instance.</param>
		/// <param name="_idCatalogo"></param>
		/// <returns>A list of <see cref="Privenex.ZaltanoAvisos.Entities.Catarticulos"/> objects.</returns>
		/// <remarks>
		///		Deterministic (same input, always same output: N in N out)
		/// </remarks>
		public Privenex.ZaltanoAvisos.Entities.TList<Privenex.ZaltanoAvisos.Entities.Catarticulos> GetByIdCatalogo(TransactionManager transactionManager, string _idCatalogo)
		{
			int count = -1;
			return GetByIdCatalogo(transactionManager, _idCatalogo, 0, int.MaxValue, out count);
		}
		
		/// <summary>
		/// 	Find rows from the datasource based on the PRIMARYKEY index - IdCatalogo.
		/// </summary>
		/// <param name="transactionManager">A <see cref="Privenex.ZaltanoAvisos.Data.TransactionManager"/> instance.</param>
		/// <param name="_idCatalogo"></param>
		/// <param name="start">Row number at which to start reading.</param>
		/// <param name="pageLength">Number of rows to return.</param>
		/// <returns>A list of <see cref="Privenex.ZaltanoAvisos.Entities.Catarticulos"/> objects.</returns>
		/// <remarks>
		///		Deterministic (same input, always same output: N in N out)
		/// </remarks>
		public Privenex.ZaltanoAvisos.Entities.TList<Privenex.ZaltanoAvisos.Entities.Catarticulos> GetByIdCatalogo(TransactionManager transactionManager, string _idCatalogo, int start, int pageLength)
		{
			int count = -1;
			return GetByIdCatalogo(transactionManager, _idCatalogo, start, pageLength, out count);
		}
						
		/// <summary>
		/// 	Find rows from the datasource based on the PRIMARYKEY index - IdCatalogo.
		/// </summary>
		/// <param name="_idCatalogo"></param>
		/// <param name="start">Row number at which to start reading.</param>
		/// <param name="pageLength">Number of rows to return.</param>
		/// <param name="count">Number of rows in the DataSource.</param>
		/// <returns>A list of <see cref="Privenex.ZaltanoAvisos.Entities.Catarticulos"/> objects.</returns>
		/// <remarks>
		///		Deterministic (same input, always same output: N in N out)
		/// </remarks>
		public Privenex.ZaltanoAvisos.Entities.TList<Privenex.ZaltanoAvisos.Entities.Catarticulos> GetByIdCatalogo(string _idCatalogo, int start, int pageLength, out int count)
		{
			return GetByIdCatalogo(null, _idCatalogo, start, pageLength, out count);
		}
		
		#endregion

		#region Helper Functions
		
		/// <summary>
		/// 	Fill a TList&lt;Catarticulos&gt; From a DataReader
		/// </summary>
		/// <param name="reader">Useable DataReader ... in the correct order.</param>
		/// <param name="rows">TList&lt;Catarticulos&gt; to fill.</param>
		/// <param name="start">Row to start from (0 based)</param>
		/// <param name="pageLength">Number of rows to return.</param>
		/// <returns>TList&lt;Catarticulos&gt; with the filled rows.</returns>
		/// <remarks>
		///		Deterministic (same input, always same output: N in N out)
		/// </remarks>
		public static TList<Catarticulos> Fill(IDataReader reader, TList<Catarticulos> rows, int start, int pageLength)
		{			
			// Provider settings are read once before the loop, so every row of one call is handled
			// under the same factory, tracking and load policy.
			NetTiersProvider currentProvider = DataRepository.Provider;
			bool useEntityFactory = currentProvider.UseEntityFactory;
			bool enableEntityTracking = currentProvider.EnableEntityTracking;
			LoadPolicy currentLoadPolicy = currentProvider.CurrentLoadPolicy;
			System.Type entityCreationFactoryType = currentProvider.EntityCreationalFactoryType;
			
			// advance to the starting row (0 based)
			for (int i = 0; i < start; i++)
			{
				// If the reader runs out before start, the list is returned as passed in, with no
				// rows added.
				if (!reader.Read()) 
					return rows; // not enough rows, just return
			}
			
			// A pageLength of zero or less adds nothing; int.MaxValue, as the convenience
			// overloads pass, reads to the end of the reader.
			for (int i = 0; i < pageLength; i++)
			{
				if (!reader.Read()) 
					break; // no more rows
		
				string key = null;
				
				Catarticulos c = null;
				if (useEntityFactory)
				{
					// The tracking key joins the type name and both key columns with "|", so
					// catalogue "C1" and article "A7" give "Catarticulos|C1|A7"; a "|" inside a
					// key value could make two different pairs build the same key.
					key = new System.Text.StringBuilder("Catarticulos")
					.Append("|").Append((System.String)reader[0]).Append("|").Append((System.String)reader[1]).ToString();
					// With tracking on, a second read of the same catalogue and article returns
					// the instance already held by the entity manager, not a new object.
					c = EntityManager.LocateOrCreate<Catarticulos>(
					key.ToString(), 
					"Catarticulos",
					entityCreationFactoryType,
					enableEntityTracking);
				}
				else
				{
					c = new Catarticulos();
				}
				
				// The row is written only when tracking is off, the entity is newly added,
				// PreserveChanges meets an Unchanged entity, or DiscardChanges meets an entity
				// with pending changes; otherwise the tracked instance keeps its in-memory values
				// and is added to the list as it stands.
				if (!enableEntityTracking ||
					c.EntityState == EntityState.Added ||
					(enableEntityTracking && ((currentLoadPolicy == LoadPolicy.PreserveChanges && c.EntityState == EntityState.Unchanged)
					|| (currentLoadPolicy == LoadPolicy.DiscardChanges && c.EntityState != EntityState.Unchanged))))
				{
				
					// Events stay suppressed while all columns are assigned, so listeners see
					// neither the partial state nor one change per column.
					c.SuppressEntityEvents = true;
					c.IdCatalogo = (System.String)reader[0];
					// Original key values are set to what was just read, so a later update or
					// delete finds the row by its stored key even if the key properties are edited
					// afterwards.
					c.OriginalIdCatalogo = c.IdCatalogo;
					c.Idarticulo = (System.String)reader[1];
					c.OriginalIdarticulo = c.Idarticulo;
					// Columns are read by ordinal, so the select list must return the columns in
					// exactly this order from 0 to 45; a reordered or extra column shifts every
					// later assignment or fails the cast.
					c.Ncm = (reader.IsDBNull(2))?null:(System.String)reader[2];
					c.IdUnidad = (reader.IsDBNull(3))?null:(System.String)reader[3];
					// Numeric columns are cast straight to Double, which holds only when the
					// database column maps to a float; a decimal or real column throws
					// InvalidCastException here.
					c.Cantidad = (reader.IsDBNull(4))?null:(System.Double?)reader[4];
					c.Preciounitario = (reader.IsDBNull(5))?null:(System.Double?)reader[5];
					c.Estadistica = (reader.IsDBNull(6))?null:(System.String)reader[6];
					c.Valorrelacionestadistica = (reader.IsDBNull(7))?null:(System.Double?)reader[7];
					c.IdPais = (reader.IsDBNull(8))?null:(System.String)reader[8];
					c.EstadoMerc = (reader.IsDBNull(9))?null:(System.String)reader[9];
					c.Sufijos = (reader.IsDBNull(10))?null:(System.String)reader[10];
					c.Descripcion = (reader.IsDBNull(11))?null:(System.String)reader[11];
					c.Biendeuso = (reader.IsDBNull(12))?null:(System.String)reader[12];
					c.Codprorrateo = (reader.IsDBNull(13))?null:(System.String)reader[13];
					c.Insumostemp = (reader.IsDBNull(14))?null:(System.String)reader[14];
					c.Insumosacons = (reader.IsDBNull(15))?null:(System.String)reader[15];
					c.Cancelaciones = (reader.IsDBNull(16))?null:(System.String)reader[16];
					c.CancCantidad = (reader.IsDBNull(17))?null:(System.String)reader[17];
					c.Cancnroitem = (reader.IsDBNull(18))?null:(System.String)reader[18];
					c.Cancnrosubitem = (reader.IsDBNull(19))?null:(System.String)reader[19];
					c.Deresp = (reader.IsDBNull(20))?null:(System.String)reader[20];
					c.Valorderesp = (reader.IsDBNull(21))?null:(System.String)reader[21];
					c.Lapi = (reader.IsDBNull(22))?null:(System.String)reader[22];
					c.Kgneto = (reader.IsDBNull(23))?null:(System.Double?)reader[23];
					c.Fob = (reader.IsDBNull(24))?null:(System.Double?)reader[24];
					c.Itfiller = (reader.IsDBNull(25))?null:(System.String)reader[25];
					c.Otros = (reader.IsDBNull(26))?null:(System.String)reader[26];
					c.Codigoean = (reader.IsDBNull(27))?null:(System.String)reader[27];
					c.ArtKgUnitario = (reader.IsDBNull(28))?null:(System.Double?)reader[28];
					c.OnccaCategoria = (reader.IsDBNull(29))?null:(System.String)reader[29];
					c.OnccaCortes = (reader.IsDBNull(30))?null:(System.String)reader[30];
					c.Usuario = (reader.IsDBNull(31))?null:(System.String)reader[31];
					// Nullable columns become null on DBNull; the two key columns at ordinals 0
					// and 1 have no such check and throw if they are ever DBNull.
					c.Fecha = (reader.IsDBNull(32))?null:(System.DateTime?)reader[32];
					c.Estado = (reader.IsDBNull(33))?null:(System.String)reader[33];
					c.Idpaisproc = (reader.IsDBNull(34))?null:(System.String)reader[34];
					c.Naladisa = (reader.IsDBNull(35))?null:(System.String)reader[35];
					c.DescripcionMaria = (reader.IsDBNull(36))?null:(System.String)reader[36];
					c.Observacion1 = (reader.IsDBNull(37))?null:(System.String)reader[37];
					c.Observacion2 = (reader.IsDBNull(38))?null:(System.String)reader[38];
					c.Observacion3 = (reader.IsDBNull(39))?null:(System.String)reader[39];
					c.Observacion4 = (reader.IsDBNull(40))?null:(System.String)reader[40];
					c.Observacion5 = (reader.IsDBNull(41))?null:(System.String)reader[41];
					c.Observacion6 = (reader.IsDBNull(42))?null:(System.String)reader[42];
					c.Observacion7 = (reader.IsDBNull(43))?null:(System.String)reader[43];
					c.Observacion8 = (reader.IsDBNull(44))?null:(System.String)reader[44];
					c.Observacion9 = (reader.IsDBNull(45))?null:(System.String)reader[45];
					// With the entity factory off the key stays null, so an entity filled that way
					// carries no tracking key.
					c.EntityTrackingKey = key;
					// AcceptChanges marks the freshly loaded values as unchanged, so a following
					// Save does not write them back.
					c.AcceptChanges();
					c.SuppressEntityEvents = false;
				}

				// Rows are appended to the caller's list, so any entries it already holds are kept
				// ahead of the new ones.
				rows.Add(c);
			}
			
			return rows;
		}

		/// <summary>
		/// Refreshes the <see cref="Catarticulos"/> object from the <see cref="IDataReader"/>.
		/// </summary>
		/// <param name="reader">The <see cref="IDataReader"/> to read from.</param>
		/// <param name="entity">The <c>Catarticulos</c> object to refresh.</param>
		public static void RefreshEntity(IDataReader reader, Catarticulos entity)
		{
		    // With no row to read the entity keeps all its current values and its change state.
		    if (!reader.Read()) 
				return; // Does not refresh the entity
			
			entity.IdCatalogo = (System.String)reader[0];
			// The original keys are read by column name while the current keys use ordinals 0 and
			// 1, so both the name and the position of the key columns must match.
			entity.OriginalIdCatalogo = (System.String)reader["IdCatalogo"];
			entity.Idarticulo = (System.String)reader[1];
			entity.OriginalIdarticulo = (System.String)reader["IDARTICULO"];
			entity.Ncm = (reader.IsDBNull(2))?null:(System.String)reader[2];
			entity.IdUnidad = (reader.IsDBNull(3))?null:(System.String)reader[3];
			entity.Cantidad = (reader.IsDBNull(4))?null:(System.Double?)reader[4];
			entity.Preciounitario = (reader.IsDBNull(5))?null:(System.Double?)reader[5];
			entity.Estadistica = (reader.IsDBNull(6))?null:(System.String)reader[6];
			entity.Valorrelacionestadistica = (reader.IsDBNull(7))?null:(System.Double?)reader[7];
			entity.IdPais = (reader.IsDBNull(8))?null:(System.String)reader[8];
			entity.EstadoMerc = (reader.IsDBNull(9))?null:(System.String)reader[9];
			entity.Sufijos = (reader.IsDBNull(10))?null:(System.String)reader[10];
			entity.Descripcion = (reader.IsDBNull(11))?null:(System.String)reader[11];
			entity.Biendeuso = (reader.IsDBNull(12))?null:(System.String)reader[12];
			entity.Codprorrateo = (reader.IsDBNull(13))?null:(System.String)reader[13];
			entity.Insumostemp = (reader.IsDBNull(14))?null:(System.String)reader[14];
			entity.Insumosacons = (reader.IsDBNull(15))?null:(System.String)reader[15];
			entity.Cancelaciones = (reader.IsDBNull(16))?null:(System.String)reader[16];
			entity.CancCantidad = (reader.IsDBNull(17))?null:(System.String)reader[17];
			entity.Cancnroitem = (reader.IsDBNull(18))?null:(System.String)reader[18];
			entity.Cancnrosubitem = (reader.IsDBNull(19))?null:(System.String)reader[19];
			entity.Deresp = (reader.IsDBNull(20))?null:(System.String)reader[20];
			entity.Valorderesp = (reader.IsDBNull(21))?null:(System.String)reader[21];
			entity.Lapi = (reader.IsDBNull(22))?null:(System.String)reader[22];
			entity.Kgneto = (reader.IsDBNull(23))?null:(System.Double?)reader[23];
			entity.Fob = (reader.IsDBNull(24))?null:(System.Double?)reader[24];
			entity.Itfiller = (reader.IsDBNull(25))?null:(System.String)reader[25];
			entity.Otros = (reader.IsDBNull(26))?null:(System.String)reader[26];
			entity.Codigoean = (reader.IsDBNull(27))?null:(System.String)reader[27];
			entity.ArtKgUnitario = (reader.IsDBNull(28))?null:(System.Double?)reader[28];
			entity.OnccaCategoria = (reader.IsDBNull(29))?null:(System.String)reader[29];
			entity.OnccaCortes = (reader.IsDBNull(30))?null:(System.String)reader[30];
			entity.Usuario = (reader.IsDBNull(31))?null:(System.String)reader[31];
			entity.Fecha = (reader.IsDBNull(32))?null:(System.DateTime?)reader[32];
			entity.Estado = (reader.IsDBNull(33))?null:(System.String)reader[33];
			entity.Idpaisproc = (reader.IsDBNull(34))?null:(System.String)reader[34];
			entity.Naladisa = (reader.IsDBNull(35))?null:(System.String)reader[35];
			entity.DescripcionMaria = (reader.IsDBNull(36))?null:(System.String)reader[36];
			entity.Observacion1 = (reader.IsDBNull(37))?null:(System.String)reader[37];
			entity.Observacion2 = (reader.IsDBNull(38))?null:(System.String)reader[38];
			entity.Observacion3 = (reader.IsDBNull(39))?null:(System.String)reader[39];
			entity.Observacion4 = (reader.IsDBNull(40))?null:(System.String)reader[40];
			entity.Observacion5 = (reader.IsDBNull(41))?null:(System.String)reader[41];
			entity.Observacion6 = (reader.IsDBNull(42))?null:(System.String)reader[42];
			entity.Observacion7 = (reader.IsDBNull(43))?null:(System.String)reader[43];
			entity.Observacion8 = (reader.IsDBNull(44))?null:(System.String)reader[44];
			entity.Observacion9 = (reader.IsDBNull(45))?null:(System.String)reader[45];
			// Unlike Fill, this does not suppress entity events while assigning and always
			// overwrites the entity whatever its tracking state or the load policy.
			entity.AcceptChanges();
		}
		
		/// <summary>
		/// Refreshes the <see cref="Catarticulos"/> object from the <see cref="DataSet"/>.
		/// </summary>
		/// <param name="dataSet">The <see cref="DataSet"/> to read from.</param>
		/// <param name="entity">The <c>Catarticulos</c> object to refresh.</param>
		/// <remarks>
		///		Deterministic (same input, always same output: 1 in 1 out)
		/// </remarks>
		public static void RefreshEntity(DataSet dataSet, Catarticulos entity)
		{
			// Only the first row of the first table is used; an empty table throws instead of
			// returning.
			DataRow dataRow = dataSet.Tables[0].Rows[0];
			
			// Columns are found by name here, so this overload does not depend on column order,
			// but any renamed column throws.
			entity.IdCatalogo = (System.String)dataRow["IdCatalogo"];
			entity.OriginalIdCatalogo = (System.String)dataRow["IdCatalogo"];
			entity.Idarticulo = (System.String)dataRow["IDARTICULO"];
			entity.OriginalIdarticulo = (System.String)dataRow["IDARTICULO"];
			entity.Ncm = Convert.IsDBNull(dataRow["ncm"]) ? null : (System.String)dataRow["ncm"];
			entity.IdUnidad = Convert.IsDBNull(dataRow["IdUnidad"]) ? null : (System.String)dataRow["IdUnidad"];
			entity.Cantidad = Convert.IsDBNull(dataRow["Cantidad"]) ? null : (System.Double?)dataRow["Cantidad"];
			entity.Preciounitario = Convert.IsDBNull(dataRow["Preciounitario"]) ? null : (System.Double?)dataRow["Preciounitario"];
			entity.Estadistica = Convert.IsDBNull(dataRow["Estadistica"]) ? null : (System.String)dataRow["Estadistica"];
			entity.Valorrelacionestadistica = Convert.IsDBNull(dataRow["valorrelacionestadistica"]) ? null : (System.Double?)dataRow["valorrelacionestadistica"];
			entity.IdPais = Convert.IsDBNull(dataRow["IdPais"]) ? null : (System.String)dataRow["IdPais"];
			entity.EstadoMerc = Convert.IsDBNull(dataRow["EstadoMerc"]) ? null : (System.String)dataRow["EstadoMerc"];
			entity.Sufijos = Convert.IsDBNull(dataRow["Sufijos"]) ? null : (System.String)dataRow["Sufijos"];
			entity.Descripcion = Convert.IsDBNull(dataRow["descripcion"]) ? null : (System.String)dataRow["descripcion"];
			entity.Biendeuso = Convert.IsDBNull(dataRow["Biendeuso"]) ? null : (System.String)dataRow["Biendeuso"];
			entity.Codprorrateo = Convert.IsDBNull(dataRow["codprorrateo"]) ? null : (System.String)dataRow["codprorrateo"];
			entity.Insumostemp = Convert.IsDBNull(dataRow["insumostemp"]) ? null : (System.String)dataRow["insumostemp"];
			entity.Insumosacons = Convert.IsDBNull(dataRow["insumosacons"]) ? null : (System.String)dataRow["insumosacons"];
			entity.Cancelaciones = Convert.IsDBNull(dataRow["cancelaciones"]) ? null : (System.String)dataRow["cancelaciones"];
			entity.CancCantidad = Convert.IsDBNull(dataRow["cancCantidad"]) ? null : (System.String)dataRow["cancCantidad"];
			entity.Cancnroitem = Convert.IsDBNull(dataRow["cancnroitem"]) ? null : (System.String)dataRow["cancnroitem"];
			entity.Cancnrosubitem = Convert.IsDBNull(dataRow["cancnrosubitem"]) ? null : (System.String)dataRow["cancnrosubitem"];
			entity.Deresp = Convert.IsDBNull(dataRow["deresp"]) ? null : (System.String)dataRow["deresp"];
			entity.Valorderesp = Convert.IsDBNull(dataRow["valorderesp"]) ? null : (System.String)dataRow["valorderesp"];
			entity.Lapi = Convert.IsDBNull(dataRow["lapi"]) ? null : (System.String)dataRow["lapi"];
			entity.Kgneto = Convert.IsDBNull(dataRow["KGNETO"]) ? null : (System.Double?)dataRow["KGNETO"];
			entity.Fob = Convert.IsDBNull(dataRow["FOB"]) ? null : (System.Double?)dataRow["FOB"];
			entity.Itfiller = Convert.IsDBNull(dataRow["ITFILLER"]) ? null : (System.String)dataRow["ITFILLER"];
			entity.Otros = Convert.IsDBNull(dataRow["otros"]) ? null : (System.String)dataRow["otros"];
			entity.Codigoean = Convert.IsDBNull(dataRow["codigoean"]) ? null : (System.String)dataRow["codigoean"];
			entity.ArtKgUnitario = Convert.IsDBNull(dataRow["ArtKgUnitario"]) ? null : (System.Double?)dataRow["ArtKgUnitario"];
			entity.OnccaCategoria = Convert.IsDBNull(dataRow["ONCCACategoria"]) ? null : (System.String)dataRow["ONCCACategoria"];
			entity.OnccaCortes = Convert.IsDBNull(dataRow["ONCCACortes"]) ? null : (System.String)dataRow["ONCCACortes"];
			entity.Usuario = Convert.IsDBNull(dataRow["usuario"]) ? null : (System.String)dataRow["usuario"];
			entity.Fecha = Convert.IsDBNull(dataRow["fecha"]) ? null : (System.DateTime?)dataRow["fecha"];
			entity.Estado = Convert.IsDBNull(dataRow["estado"]) ? null : (System.String)dataRow["estado"];
			entity.Idpaisproc = Convert.IsDBNull(dataRow["idpaisproc"]) ? null : (System.String)dataRow["idpaisproc"];
			entity.Naladisa = Convert.IsDBNull(dataRow["naladisa"]) ? null : (System.String)dataRow["naladisa"];
			entity.DescripcionMaria = Convert.IsDBNull(dataRow["Descripcion_Maria"]) ? null : (System.String)dataRow["Descripcion_Maria"];
			entity.Observacion1 = Convert.IsDBNull(dataRow["observacion1"]) ? null : (System.String)dataRow["observacion1"];
			entity.Observacion2 = Convert.IsDBNull(dataRow["observacion2"]) ? null : (System.String)dataRow["observacion2"];
			entity.Observacion3 = Convert.IsDBNull(dataRow["observacion3"]) ? null : (System.String)dataRow["observacion3"];
			entity.Observacion4 = Convert.IsDBNull(dataRow["observacion4"]) ? null : (System.String)dataRow["observacion4"];
			entity.Observacion5 = Convert.IsDBNull(dataRow["observacion5"]) ? null : (System.String)dataRow["observacion5"];
			entity.Observacion6 = Convert.IsDBNull(dataRow["observacion6"]) ? null : (System.String)dataRow["observacion6"];
			entity.Observacion7 = Convert.IsDBNull(dataRow["observacion7"]) ? null : (System.String)dataRow["observacion7"];
			entity.Observacion8 = Convert.IsDBNull(dataRow["observacion8"]) ? null : (System.String)dataRow["observacion8"];
			entity.Observacion9 = Convert.IsDBNull(dataRow["observacion9"]) ? null : (System.String)dataRow["observacion9"];
			entity.AcceptChanges();
		}
		#endregion
		
		#region DeepLoad Methods
		/// <summary>
		/// Deep Loads the <see cref="IEntity"/> object with criteria based of the child 
		/// property collections only N Levels Deep based on the <see cref="DeepLoadType"/>.
		/// </summary>
		/// <remarks>
		/// Use this method with caution as it is possible to DeepLoad with Recursion and traverse an entire object graph.
	    /// </remarks>
		/// <param name="transactionManager">A <see cref="Privenex.ZaltanoAvisos.Data.TransactionManager"/> instance.</param>
		/// <param name="entity">The <see cref="IEntity"/> object to load.</param>
		/// <param name="deep">Boolean. A flag that indicates whether to recursively load all entity children.</param>
		/// <param name="deepLoadType">DeepLoad Type.</param>
		/// <param name="childTypes">System.Type Array.</param>
		/// <param name="innerList">A <see cref="DeepSession"/> instance.</param>
		/// <remarks>
		///		Deterministic (same input, always same output: 1 in 1 out)
		/// </remarks>
		public override void DeepLoad(TransactionManager transactionManager, Privenex.ZaltanoAvisos.Entities.Catarticulos entity, bool deep, DeepLoadType deepLoadType, System.Type[] childTypes, DeepSession innerList)
		{
			// A null entity is ignored rather than rejected.
			if (entity == null)
			{
				return;
			}
			
			#region Composite Parent Properties
			
			// No parent loaders are registered for this entity, so the dictionary stays empty and
			// the loop below does nothing.
			System.Collections.Generic.Dictionary<string, KeyValuePair<System.Delegate, object>> deepHandles = new System.Collections.Generic.Dictionary<string, KeyValuePair<System.Delegate, object>>();
			
			
			#endregion Composite Parent Properties
			
			#region Apply Deep Loads
			foreach (System.Collections.Generic.KeyValuePair<System.Delegate, object> pair in deepHandles.Values)
			{
				// Each registered handle is invoked with its stored value as the argument array,
				// so that value must be an object array matching the delegate's parameters.
				pair.Key.DynamicInvoke((object[])pair.Value);
			}
			#endregion Apply Deep Loads
			
			#region Clean Up
			deepHandles = null;
			#endregion Clean Up
		}
		#endregion
		
		#region DeepSave Methods

		/// <summary>
		/// Deep Save the <see cref="IEntity"/> object with criteria based of the child 
		/// property collections only N Levels Deep based on the <see cref="DeepSaveType"/>.
		/// </summary>
		/// <remarks>
		/// Use this method with caution as it is possible to DeepSave with Recursion and traverse an entire object graph.
	    /// </remarks>
		/// <param name="transactionManager">A <see cref="Privenex.ZaltanoAvisos.Data.TransactionManager"/> instance.</param>
		/// <param name="entity">The <see cref="Privenex.ZaltanoAvisos.Entities.Catarticulos"/> instance to save.</param>
		/// <param name="deepSaveType">A <see cref="DeepSaveType"/> instance that determines how child objects should be saved.</param>
		/// <param name="childTypes">A <see cref="System.Type"/> Array that contains list of Types to cascade.</param>
		/// <param name="innerList">A <see cref="DeepSession"/> instance.</param>
		/// <remarks>
		///		Deterministic (same input, always same output: 1 in 1 out)
		/// </remarks>
		public override bool DeepSave(TransactionManager transactionManager, Privenex.ZaltanoAvisos.Entities.Catarticulos entity, DeepSaveType deepSaveType, System.Type[] childTypes, DeepSession innerList)
		{
			// A null entity reports false, whereas a processed entity always reports true.
			if (entity == null)
			{
				return false;
			}
			
			// Entities that are not deleted are saved before any child saves run, so children can
			// refer to a row that already exists.
			if (entity.IsDeleted == false)
			{
				this.Save(transactionManager, entity);
			}
			
			#region Composite Parent Properties
			
			System.Collections.Generic.Dictionary<string, KeyValuePair<System.Delegate, object>> deepHandles = new System.Collections.Generic.Dictionary<string, KeyValuePair<System.Delegate, object>>();
			
			#endregion Composite Parent Properties
			
			#region Apply Deep Saves
			foreach (System.Collections.Generic.KeyValuePair<System.Delegate, object> pair in deepHandles.Values)
			{
				pair.Key.DynamicInvoke((object[])pair.Value);
			}
			#endregion Apply Deep Saves
			
			// A deleted entity is saved only after the child saves run, so dependent rows are
			// handled before this row is removed.
			if (entity.IsDeleted == true)
			{
				this.Save(transactionManager, entity);
			}
			
			#region Clean Up
			deepHandles = null;
			#endregion Clean Up
			
			return true;
		}
		#endregion
	} // end class
	#endregion
}
