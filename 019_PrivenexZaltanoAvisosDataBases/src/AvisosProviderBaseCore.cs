using System;
using System.Data;
using System.Data.SqlClient;
using System.Data.Common;
using System.Collections.Generic;
using System.Text;

using Privenex.ZaltanoAvisos.Entities;
using Privenex.ZaltanoAvisos.Data;

namespace Privenex.ZaltanoAvisos.Data.Bases
{
	///<summary>
	/// This class is the base class for any <see cref="AvisosProviderBase"/> implementation.
	/// It exposes CRUD and paging as well as other methods to interact with the datasource.
	///</summary>
	public abstract class AvisosProviderBaseCore : EntityProviderBase<Privenex.ZaltanoAvisos.Entities.Avisos, Privenex.ZaltanoAvisos.Entities.AvisosKey>
	{
		#region Custom Methods


		/// <summary>
		/// 	Deletes a row from the DataSource.
		/// </summary>
		/// <remarks>
		/// 	Deletes based on the primary key.
		/// </remarks>
		/// <param name="_id"></param>
		public bool Delete(int _id)
		{
			// A null transaction manager leaves the choice of connection and transaction to the
			// implementing provider.
			return Delete(null, _id);
		}
		/// <summary>
		/// 	Deletes a row from the DataSource.
		/// </summary>
		/// <remarks>
		/// 	Deletes based on the primary key.
		/// </remarks>
		/// <param name="_id"></param>
		/// <param name="transactionManager">
		///     <see cref="TransactionManager"/>
		/// </param>
		public abstract bool Delete(TransactionManager transactionManager, int _id);

		/// <summary>
		/// 	Deletes a row from the DataSource.
		/// </summary>
		/// <remarks>
		/// 	Deletes based on the primary key.
		/// </remarks>
		/// <param name="transactionManager">
		///     <see cref="TransactionManager"/>
		/// </param>
		/// <param name="key">
		/// <see cref="AvisosKey"/>
		/// </param>
		/// <returns>Returns true if operation suceeded.</returns>
		public override bool Delete(TransactionManager transactionManager, AvisosKey key)
		{
			// The composite key is reduced to its Id, so deleting by key and deleting by id behave
			// the same.
			return Delete(transactionManager, key.Id);
		}


		///<summary>
		///	Gets rows from the datasource based on the FK_Avisos_AvisosTextos foreign key constraint.
		///</summary>
		///<remarks>
		///	Data Source table column name is: [idAvisosTextos]
		///</remarks>
		/// <param name="_idAvisosTextos"></param>
		/// <returns>Returns a typed collection of Privenex.ZaltanoAvisos.Entities.Avisos objects.</returns>
		public Privenex.ZaltanoAvisos.Entities.TList<Privenex.ZaltanoAvisos.Entities.Avisos> GetByIdAvisosTextos(System.Nullable<System.Int32> _idAvisosTextos)
		{
			int count = -1;
			// Start 0 with int.MaxValue as the page length asks for every matching row. The row
			// count from the out parameter is discarded.
			return GetByIdAvisosTextos(null,_idAvisosTextos, 0, int.MaxValue,out count);
		}
		
		///<summary>
		///	Gets rows from the datasource based on the FK_Avisos_AvisosTextos foreign key constraint.
		///</summary>
		///<remarks>
		///	Data Source table column name is: [idAvisosTextos]
		///</remarks>
		/// <param name="_idAvisosTextos"></param>
		/// <param name="start"></param>
		/// <param name="pageLength"></param>
		/// <returns>Returns a typed collection of Privenex.ZaltanoAvisos.Entities.Avisos objects.</returns>
		public Privenex.ZaltanoAvisos.Entities.TList<Privenex.ZaltanoAvisos.Entities.Avisos> GetByIdAvisosTextos(System.Nullable<System.Int32> _idAvisosTextos, int start, int pageLength)
		{
			int count = -1;
			// The count is discarded. Callers that need the total unpaged row count should use the
			// overload with the out parameter.
			return GetByIdAvisosTextos(null, _idAvisosTextos, start, pageLength,out count);
		}
		
		///<summary>
		///	Gets rows from the datasource based on the FK_Avisos_AvisosTextos foreign key constraint.
		///	Fill a TList&lt;Avisos&gt; with the results.
		///</summary>
		///<remarks>
		///	Data Source table column name is: [idAvisosTextos]
		///</remarks>
		/// <param name="_idAvisosTextos"></param>
		/// <param name="start"></param>
		/// <param name="pageLength"></param>
		/// <param name="count">out. The number of rows in the DataSource which would be returned unrestricted with the same query.</param>
		/// <returns>Returns a typed collection of Privenex.ZaltanoAvisos.Entities.Avisos objects.</returns>
		public Privenex.ZaltanoAvisos.Entities.TList<Privenex.ZaltanoAvisos.Entities.Avisos> GetByIdAvisosTextos(System.Nullable<System.Int32> _idAvisosTextos, int start, int pageLength, out int count)
		{
			// Runs without a transaction manager. The out count is passed straight through.
			return GetByIdAvisosTextos(null, _idAvisosTextos, start, pageLength, out count);
		}
		/// <summary>
		/// 	Gets rows from the datasource based on the FK_Avisos_AvisosTextos foreign key constraint.
		/// </summary>
		/// <remarks>
		/// 	Data Source table column name is: [idAvisosTextos]
		/// </remarks>
		/// <param name="transactionManager">
		///     <see cref="TransactionManager"/>
		/// </param>
		/// <param name="_idAvisosTextos"></param>
		/// <returns>Returns a typed collection of Privenex.ZaltanoAvisos.Entities.Avisos objects.</returns>
		public Privenex.ZaltanoAvisos.Entities.TList<Privenex.ZaltanoAvisos.Entities.Avisos> GetByIdAvisosTextos(TransactionManager transactionManager, System.Nullable<System.Int32> _idAvisosTextos)
		{
			int count = -1;
			// Same full, unpaged read as the overload without a transaction, but run inside the
			// given transaction manager.
			return GetByIdAvisosTextos(transactionManager,_idAvisosTextos, 0, int.MaxValue,out count);
		}
		
		
		///<summary>
		///	Gets rows from the datasource based on the FK_Avisos_AvisosTextos foreign key constraint.
		///</summary>
		///<remarks>
		///	Data Source table column name is: [idAvisosTextos]
		///</remarks>
		/// <param name="transactionManager">A <see cref="TransactionManager"/> object.</param>
		/// <param name="_idAvisosTextos"></param>
		/// <param name="start"></param>
		/// <param name="pageLength"></param>
		/// <returns>Returns a typed collection of Privenex.ZaltanoAvisos.Entities.Avisos objects.</returns>
		public Privenex.ZaltanoAvisos.Entities.TList<Privenex.ZaltanoAvisos.Entities.Avisos> GetByIdAvisosTextos(TransactionManager transactionManager, System.Nullable<System.Int32> _idAvisosTextos, int start, int pageLength)
		{
			int count = -1;
			// The total count is computed by the implementation and then dropped here.
			return GetByIdAvisosTextos(transactionManager, _idAvisosTextos, start, pageLength, out count);
		}
		
		/// <summary>
		/// 	Gets rows from the datasource based on the FK_Avisos_AvisosTextos foreign key constraint.
		/// </summary>
		/// <remarks>
		/// 	Data Source table column name is: [idAvisosTextos]
		/// </remarks>
		/// <param name="transactionManager">A <see cref="TransactionManager"/> object.</param>
		/// <param name="_idAvisosTextos"></param>
		/// <param name="start">Row number at which to start reading.</param>
		/// <param name="pageLength">Number of rows to return.</param>
		/// <param name="count">out. The number of rows in the DataSource which would be returned unrestricted with the same query.</param>
		/// <returns>Returns a typed collection of Privenex.ZaltanoAvisos.Entities.Avisos objects.</returns>
		public abstract Privenex.ZaltanoAvisos.Entities.TList<Privenex.ZaltanoAvisos.Entities.Avisos> GetByIdAvisosTextos(TransactionManager transactionManager, System.Nullable<System.Int32> _idAvisosTextos, int start, int pageLength, out int count);
		
	
		/// <summary>
		/// 	Gets a row from the DataSource based on its primary key.
		/// </summary>
		/// <param name="transactionManager">
		///     <see cref="TransactionManager"/>
		/// </param>
		/// <param name="key">
		/// <see cref="AvisosKey"/>
		/// </param>
		/// <param name="start">Row number at which to start reading.</param>
		/// <param name="pageLength">Number of rows to return.</param>
		/// <returns>Returns an instance of <see cref="Privenex.ZaltanoAvisos.Entities.Avisos"/> if found; otherwise, <c>null</c> if not found.</returns>
		public override Privenex.ZaltanoAvisos.Entities.Avisos Get(TransactionManager transactionManager, Privenex.ZaltanoAvisos.Entities.AvisosKey key, int start, int pageLength)
		{
			// Paging arguments are passed through to GetById, whose single-row result comes from
			// the given page of matches.
			return GetById(transactionManager, key.Id, start, pageLength);
		}

		/// <summary>
		/// 	Gets a row from the DataSource based on its primary key.
		/// </summary>
		/// <param name="_id"></param>
		/// <remarks>
		/// 	Get based on the primary key.
		/// </remarks>
		/// <returns>Returns an instance of Privenex.ZaltanoAvisos.Entities.Avisos if found; otherwise, <c>null</c> if not found.</returns>
		public Privenex.ZaltanoAvisos.Entities.Avisos GetById(int _id)
		{
			int count = -1;
			// Reads by primary key with no paging limit. The result is null when no row matches.
			return GetById(null,_id, 0, int.MaxValue, out count);
		}
		
		/// <summary>
		/// 	Find a row in the DataSource.
		/// </summary>
		/// <remarks>
		/// 	FindById use a start and pageLength parameters to get the page.
		/// </remarks>
		/// <param name="_id"></param>
		/// <param name="start">Row number at which to start reading.</param>
		/// <param name="pageLength">Number of rows to return.</param>
		/// <returns></returns>
		public Privenex.ZaltanoAvisos.Entities.Avisos GetById(int _id, int start, int pageLength)
		{
			int count = -1;
			// The count is discarded. A page that starts past the match returns null.
			return GetById(null, _id, start, pageLength, out count);
		}
		
		/// <summary>
		/// 	Gets a row from the DataSource based on its primary key.
		/// </summary>
		/// <param name="transactionManager">A <see cref="TransactionManager"/> object.</param>
		/// <param name="_id"></param>
		/// <remarks>
		/// 	Get based on the primary key.
		/// </remarks>
		/// <returns>Returns an instance of Privenex.ZaltanoAvisos.Entities.Avisos if found; otherwise, <c>null</c> if not found.</returns>
		public Privenex.ZaltanoAvisos.Entities.Avisos GetById(TransactionManager transactionManager, int _id)
		{
			int count = -1;
			// Same unpaged lookup as GetById(int), run within the supplied transaction manager.
			return GetById(transactionManager, _id, 0, int.MaxValue, out count);
		}
		
		/// <summary>
		/// 	Find a row in the DataSource.
		/// </summary>
		/// <remarks>
		/// 	FindById use a start and pageLength parameters to get the page.
		/// </remarks>
		/// <param name="transactionManager">A <see cref="TransactionManager"/> object.</param>
		/// <param name="_id"></param>
		/// <param name="start">Row number at which to start reading.</param>
		/// <param name="pageLength">Number of rows to return.</param>
		/// <returns></returns>
		public Privenex.ZaltanoAvisos.Entities.Avisos GetById(TransactionManager transactionManager, int _id, int start, int pageLength)
		{
			int count = -1;
			// Paging is honoured but the total count is dropped.
			return GetById(transactionManager, _id, start, pageLength, out count);
		}
		
		/// <summary>
		/// 	Find a row in the DataSource.
		/// </summary>
		/// <param name="_id"></param>
		/// <param name="start">Row number at which to start reading.</param>
		/// <param name="pageLength">Number of rows to return.</param>
		/// <param name="count">out. The number of rows in the DataSource which would be returned unrestricted with the same query.</param>
		/// <returns></returns>
		public Privenex.ZaltanoAvisos.Entities.Avisos GetById(int _id, int start, int pageLength, out int count)
		{
			// Runs without a transaction manager while still returning the count.
			return GetById(null, _id, start, pageLength, out count);
		}
		
		/// <summary>
		/// 	Gets a row from the DataSource based on its primary key.
		/// </summary>
		/// <remarks>
		/// 	FindById use a start and pageLength parameters to get the page.
		/// </remarks>
		/// <param name="transactionManager">
		///     <see cref="TransactionManager"/>
		/// </param>
		/// <param name="_id"></param>
		/// <param name="start">Row number at which to start reading.</param>
		/// <param name="pageLength">Number of rows to return.</param>
		/// <param name="count">out. The number of rows in the DataSource which would be returned unrestricted with the same query.</param>
		/// <remarks>
		/// 	Get based on the primary key.
		/// </remarks>
		/// <returns>Returns an instance of Privenex.ZaltanoAvisos.Entities.Avisos if found; otherwise, <c>null</c> if not found.</returns>
		public abstract Privenex.ZaltanoAvisos.Entities.Avisos GetById(TransactionManager transactionManager, int _id, int start, int pageLength, out int count);
						
		#endregion

		#region Helper Functions
				
		/// <summary>
		/// 	Fill a TList&lt;Avisos&gt; From a DataReader.
		/// </summary>
		/// <param name="reader">A <see cref="IDataReader"/> object.</param>
		/// <param name="rows">The collection to fill.</param>
		/// <param name="start">Row number at which to start reading.</param>
		/// <param name="pageLength">Number of rows to return.</param>
		/// <returns>A <see cref="TList&lt;Avisos&gt;"/></returns>
		public static Privenex.ZaltanoAvisos.Entities.TList<Avisos> Fill(IDataReader reader, Privenex.ZaltanoAvisos.Entities.TList<Avisos> rows, int start, int pageLength)
		{
            // Provider settings are read once before the loop, so every row in a call uses the
            // same factory, tracking and load policy.
            NetTiersProvider currentProvider = DataRepository.Provider;
            bool useEntityFactory = currentProvider.UseEntityFactory;
            bool enableEntityTracking = currentProvider.EnableEntityTracking;
            LoadPolicy currentLoadPolicy = currentProvider.CurrentLoadPolicy;
            Type entityCreationFactoryType = currentProvider.EntityCreationalFactoryType;
            
            // advance to the starting row
            for (int i = 0; i < start; i++)
            {
                if (!reader.Read())
                    return rows; // not enough rows, just return
            }
            // At most pageLength rows are added. Callers that pass int.MaxValue read until the
            // reader is exhausted.
            for (int i = 0; i < pageLength; i++)
            {
                if (!reader.Read())
                    break; // we are done
                string key = null;
				
				Avisos c = null;
                if (useEntityFactory)
                {
                    // The tracking key is the type name, a pipe, then the id in column 0. For
                    // example, id 42 gives "Avisos|42". The same id must always give the same key
                    // so that LocateOrCreate returns the instance already tracked.
                    key = new System.Text.StringBuilder("Avisos")
                    			.Append("|").Append((System.Int32)reader[0]).ToString();
					c = EntityManager.LocateOrCreate<Avisos>(
					key.ToString(), // EntityTrackingKey
					"Avisos",
					entityCreationFactoryType,
					enableEntityTracking);
                }
                else
                    c = new Avisos();
				
				// A row is written into the entity only when tracking is off, when the entity is
				// new (Added), or when the load policy allows it. PreserveChanges overwrites only
				// Unchanged entities, so local edits survive. DiscardChanges overwrites only
				// entities that are not Unchanged. A tracked entity that fails these tests is
				// still added to the result as it stands.
				if (!enableEntityTracking ||
                    c.EntityState == EntityState.Added ||
					(enableEntityTracking &&
						(
							(currentLoadPolicy == LoadPolicy.PreserveChanges && c.EntityState == EntityState.Unchanged) || 
							(currentLoadPolicy == LoadPolicy.DiscardChanges && c.EntityState != EntityState.Unchanged)
						)
                   )
                )
				{
					// Entity events are suppressed while the columns are assigned, so filling from
					// the reader does not raise change notifications. They are switched back on
					// only after AcceptChanges.
					c.SuppressEntityEvents = true;
					// Columns are read by position: 0 id, 1 catalogo, 2 articulo, 3 ncm, 4
					// paisorigen, 5 idAvisosTextos. The query must return them in this order.
					// Column 0 is cast without a DBNull check, so it must never be null.
					c.Id = (System.Int32)reader[0];
					c.Catalogo = (reader.IsDBNull(1))?null:(System.String)reader[1];
					c.Articulo = (reader.IsDBNull(2))?null:(System.String)reader[2];
					c.Ncm = (reader.IsDBNull(3))?null:(System.String)reader[3];
					c.Paisorigen = (reader.IsDBNull(4))?null:(System.String)reader[4];
					// A DBNull link becomes a null int?, meaning no linked text.
					c.IdAvisosTextos = (reader.IsDBNull(5))?null:(System.Int32?)reader[5];
					// The key is null when the entity factory is not used, so such entities carry
					// no tracking key.
					c.EntityTrackingKey = key;
					// AcceptChanges marks the freshly read values as the unchanged baseline.
					// Without it the entity would look modified straight after loading.
					c.AcceptChanges();
					c.SuppressEntityEvents = false;
				}
				// The entity is added whether or not it was refreshed, so the result always holds
				// one entry per row read.
				rows.Add(c);
            }
			return rows;
		}

		/// <summary>
		/// Refreshes the <see cref="Privenex.ZaltanoAvisos.Entities.Avisos"/> object from the <see cref="IDataReader"/>.
		/// </summary>
		/// <param name="reader">The <see cref="IDataReader"/> to read from.</param>
		/// <param name="entity">The <see cref="Privenex.ZaltanoAvisos.Entities.Avisos"/> object to refresh.</param>
		public static void RefreshEntity(IDataReader reader, Privenex.ZaltanoAvisos.Entities.Avisos entity)
		{
			// Only the first row is used. If the reader has no rows, the entity is left as it was
			// and AcceptChanges is not called.
			if (!reader.Read())
				return;

			entity.Id = (System.Int32)reader[0];
			entity.Catalogo = (reader.IsDBNull(1))?null:(System.String)reader[1];
			entity.Articulo = (reader.IsDBNull(2))?null:(System.String)reader[2];
			entity.Ncm = (reader.IsDBNull(3))?null:(System.String)reader[3];
			entity.Paisorigen = (reader.IsDBNull(4))?null:(System.String)reader[4];
			entity.IdAvisosTextos = (reader.IsDBNull(5))?null:(System.Int32?)reader[5];
			entity.AcceptChanges();
		}
		
		/// <summary>
		/// Refreshes the <see cref="Privenex.ZaltanoAvisos.Entities.Avisos"/> object from the <see cref="DataSet"/>.
		/// </summary>
		/// <param name="dataSet">The <see cref="DataSet"/> to read from.</param>
		/// <param name="entity">The <see cref="Privenex.ZaltanoAvisos.Entities.Avisos"/> object.</param>
		public static void RefreshEntity(DataSet dataSet, Privenex.ZaltanoAvisos.Entities.Avisos entity)
		{
			// Only the first row of the first table is used. An empty table makes Rows[0] throw.
			DataRow dataRow = dataSet.Tables[0].Rows[0];
			
			// Unlike the reader overload, columns are read here by name, so column order in the
			// DataSet does not matter but the names must match.
			entity.Id = (System.Int32)dataRow["id"];
			entity.Catalogo = Convert.IsDBNull(dataRow["catalogo"]) ? null : (System.String)dataRow["catalogo"];
			entity.Articulo = Convert.IsDBNull(dataRow["articulo"]) ? null : (System.String)dataRow["articulo"];
			entity.Ncm = Convert.IsDBNull(dataRow["ncm"]) ? null : (System.String)dataRow["ncm"];
			entity.Paisorigen = Convert.IsDBNull(dataRow["paisorigen"]) ? null : (System.String)dataRow["paisorigen"];
			entity.IdAvisosTextos = Convert.IsDBNull(dataRow["idAvisosTextos"]) ? null : (System.Int32?)dataRow["idAvisosTextos"];
			entity.AcceptChanges();
		}
		#endregion
		
		#region DeepLoad Methods

		/// <summary>
		/// Deep Loads the <see cref="IEntity"/> object with criteria based on the child 
		/// property collections only N Levels Deep based on the <see cref="DeepLoadType"/>.
		/// </summary>
		/// <remarks>
		/// Use this method to load the child items based on the <see cref="PropertyCollection"/> in reference to PKID.
		/// </remarks>
		/// <param name="transactionManager">The <see cref="TransactionManager"/> in scope to use.</param>
		/// <param name="entity">The <see cref="Privenex.ZaltanoAvisos.Entities.Avisos"/> object to load.</param>
		/// <param name="deep">Boolean. True to Deep Load, false to Load Only Self.</param>
		/// <param name="deepLoadType">The <see cref="DeepLoadType"/> method to use.</param>
		/// <param name="childTypes"><see cref="Type"/> array of Entity Types to Includes.</param>
		/// <param name="innerList">A strongly typed collection of <c>TList&lt;IEntity&gt;</c> instances.</param>
		public override void DeepLoad(TransactionManager transactionManager, Privenex.ZaltanoAvisos.Entities.Avisos entity, bool deep, DeepLoadType deepLoadType, Type[] childTypes, DeepSession innerList)
		{
		    // A null entity is ignored rather than rejected.
		    if (entity == null)
				return;

			#region AvisosTextos50_FK_Avisos_AvisosTextos
			// RelationshipType.ManyToOne
			if (CanDeepLoad(entity, "AvisosTextos|IdAvisosTextosSource", deepLoadType, innerList) && entity.IdAvisosTextosSource == null)
			{
				object[] pkItems = new object[1];
				// A null IdAvisosTextos is looked up as key 0.
				pkItems[0] = entity.IdAvisosTextos ?? (int)0;
				// The tracked entity cache is checked first, which avoids a database read when the
				// text is already loaded.
				Privenex.ZaltanoAvisos.Entities.AvisosTextos tmpEntity = EntityManager.LocateEntity<Privenex.ZaltanoAvisos.Entities.AvisosTextos>(EntityLocator.ConstructKeyFromPkItems(typeof(Privenex.ZaltanoAvisos.Entities.AvisosTextos), pkItems), DataRepository.Provider.EnableEntityTracking);
				if (tmpEntity != null)
				{
					entity.IdAvisosTextosSource = tmpEntity;
				}
				else
				{
					// GetById is called only when the cache misses. If no row matches,
					// IdAvisosTextosSource stays null and the deeper load below is skipped.
					entity.IdAvisosTextosSource = DataRepository.AvisosTextosProvider.GetById(transactionManager, (entity.IdAvisosTextos ?? (int)0));
				}
				
				// Deep load child collections  - Or Load only what is needed!
				if (deep && entity.IdAvisosTextosSource != null)
				{
					// SkipChildren is set only around the nested call and reset afterwards, so the
					// flag covers just the linked text's own load.
					innerList.SkipChildren = true;
					DataRepository.AvisosTextosProvider.DeepLoad(transactionManager, entity.IdAvisosTextosSource, deep, deepLoadType, childTypes, innerList);
					innerList.SkipChildren = false;
				}
			}
			#endregion AvisosTextos50_FK_Avisos_AvisosTextos

            Dictionary<string, KeyValuePair<Delegate, object>> deepHandles = new Dictionary<string, KeyValuePair<Delegate, object>>();
		    foreach(KeyValuePair<Delegate, object> pair in deepHandles.Values)
                    pair.Key.DynamicInvoke( pair.Value as object[] );
		}
		#endregion

		#region DeepSave Methods

		/// <summary>
		/// Deep Saves the <see cref="Privenex.ZaltanoAvisos.Entities.Avisos"/> object with criteria based on the child 
		/// property collections only N Levels Deep based on the <see cref="Privenex.ZaltanoAvisos.Data.DeepSaveType"/>.
		/// </summary>
		/// <remarks>
		/// Use this method to load the child items based on the <see cref="PropertyCollection"/> in reference to PKID.
		/// </remarks>
		/// <param name="transactionManager">The <see cref="TransactionManager"/> in scope to use.</param>
		/// <param name="entity">The <see cref="Privenex.ZaltanoAvisos.Entities.Avisos"/> object to load.</param>
		/// <param name="deepSaveType">The <see cref="Privenex.ZaltanoAvisos.Data.DeepSaveType"/> method to use.</param>
		/// <param name="childTypes"><see cref="Type"/> array of Entity Types to Includes.</param>
		/// <param name="innerList">A strongly typed collection of <c>TList&lt;IEntity&gt;</c> instances.</param>
		/// <returns>Returns <c>true</c> if deep save was successful; <c>false</c> otherwise.</returns>
		public override bool DeepSave(TransactionManager transactionManager, Privenex.ZaltanoAvisos.Entities.Avisos entity, DeepSaveType deepSaveType, System.Type[] childTypes, DeepSession innerList)
		{
		    // A null entity returns false. Every other path returns true.
		    if (entity == null)
				return false;


			#region AvisosTextos50_FK_Avisos_AvisosTextos
			// RelationshipType.ManyToOne
			if (CanDeepSave(entity, "AvisosTextos|IdAvisosTextosSource", deepSaveType, innerList) && entity.IdAvisosTextosSource != null)
			{
				DataRepository.AvisosTextosProvider.Save(transactionManager, entity.IdAvisosTextosSource);
				// The copied id keeps the foreign key column in step with the attached text
				// object.
				entity.IdAvisosTextos = entity.IdAvisosTextosSource.Id;
				
			}
			#endregion AvisosTextos50_FK_Avisos_AvisosTextos
			
			// Save Root Entity through Provider, if not already saved in delete mode
			if (!entity.IsDeleted)
				this.Save(transactionManager, entity);
	
            Dictionary<string, KeyValuePair<Delegate, object>> deepHandles = new Dictionary<string, KeyValuePair<Delegate, object>>();
		    foreach(KeyValuePair<Delegate, object> pair in deepHandles.Values)
                    pair.Key.DynamicInvoke( pair.Value as object[] );

			// Save Root Entity through Provider, if it was deleted 
            if (entity.IsDeleted)
				this.Save(transactionManager, entity);
            
			return true;
		}
        #endregion
	} // End Class
	
} // end namespace
