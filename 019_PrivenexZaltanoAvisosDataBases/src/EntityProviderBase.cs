using System;
using System.Data;
using Privenex.ZaltanoAvisos.Data.Bases;
using Privenex.ZaltanoAvisos.Entities;

namespace Privenex.ZaltanoAvisos.Data
{
	/// <summary>
	/// The base of every table provider: the operations each provider implements, the
	/// shorter overloads the program calls, Save by the entity's state, the reader-to-entity
	/// Fill, the deep load/save gates and the data-request hooks.
	/// </summary>
	public abstract class EntityProviderBase<TEntity, TKey> where TEntity : EntityBase, IEntityId<TKey>, new() where TKey : IEntityKey, new()
	{
		/// <summary>Called before a provider runs a command; nothing in the program listens.</summary>
		protected virtual void OnDataRequesting(CommandEventArgs e)
		{
		}

		/// <summary>Called after a provider ran a command; nothing in the program listens.</summary>
		protected virtual void OnDataRequested(CommandEventArgs e)
		{
		}

		#region The operations of each provider
		public abstract TEntity Get(TransactionManager transactionManager, TKey key, int start, int pageLength);
		public abstract TList<TEntity> GetAll(TransactionManager transactionManager, int start, int pageLength, out int count);
		public abstract TList<TEntity> GetPaged(TransactionManager transactionManager, string whereClause, string orderBy, int start, int pageLength, out int count);
		public abstract TList<TEntity> Find(TransactionManager transactionManager, string whereClause, int start, int pageLength, out int count);
		public abstract TList<TEntity> Find(TransactionManager transactionManager, IFilterParameterCollection parameters, string orderBy, int start, int pageLength, out int count);
		public abstract bool Insert(TransactionManager transactionManager, TEntity entity);
		public abstract bool Update(TransactionManager transactionManager, TEntity entity);
		public abstract bool Delete(TransactionManager transactionManager, TKey key);
		public abstract void BulkInsert(TransactionManager transactionManager, TList<TEntity> entities);
		public abstract void DeepLoad(TransactionManager transactionManager, TEntity entity, bool deep, DeepLoadType deepLoadType, Type[] childTypes, DeepSession innerList);
		public abstract bool DeepSave(TransactionManager transactionManager, TEntity entity, DeepSaveType deepSaveType, Type[] childTypes, DeepSession innerList);
		#endregion

		#region Overloads
		public TList<TEntity> GetAll() { int count; return GetAll(null, 0, int.MaxValue, out count); }

		public TList<TEntity> Find(TransactionManager transactionManager, string whereClause) { int count; return Find(transactionManager, whereClause, 0, int.MaxValue, out count); }

		public bool Insert(TEntity entity) { return Insert(null, entity); }
		public bool Delete(TransactionManager transactionManager, TEntity entity) { return Delete(transactionManager, entity.EntityId); }

		public void DeepLoad(TransactionManager transactionManager, TEntity entity, bool deep, DeepLoadType deepLoadType, params Type[] childTypes) { DeepLoad(transactionManager, entity, deep, deepLoadType, childTypes, new DeepSession { ChildTypes = childTypes }); }
		#endregion

		#region Save
		public TEntity Save(TEntity entity) { return Save(null, entity); }

		/// <summary>Inserts an Added entity, updates a Changed one, deletes a Deleted one.</summary>
		public virtual TEntity Save(TransactionManager transactionManager, TEntity entity)
		{
			switch (entity.EntityState)
			{
				case EntityState.Added: Insert(transactionManager, entity); break;
				case EntityState.Changed: Update(transactionManager, entity); break;
				case EntityState.Deleted: Delete(transactionManager, entity); break;
			}
			return entity;
		}
		#endregion

		/// <summary>
		/// Reads rows from start, at most pageLength, as AvisosProviderBaseCore.Fill does: with the
		/// entity factory a row is the tracked entity of its key (the first column), and read writes
		/// the columns into it unless tracking and the load policy keep it as it stands.
		/// </summary>
		protected static TList<TEntity> Fill(IDataReader reader, TList<TEntity> rows, int start, int pageLength, Action<TEntity, IDataReader> read)
		{
			NetTiersProvider currentProvider = DataRepository.Provider;
			for (int i = 0; i < start; i++)
				if (!reader.Read())
					return rows;
			for (int i = 0; i < pageLength && reader.Read(); i++)
			{
				string key = null;
				TEntity c;
				if (currentProvider.UseEntityFactory)
				{
					key = EntityLocator.ConstructKeyFromPkItems(typeof(TEntity), reader[0]);
					c = EntityManager.LocateOrCreate<TEntity>(key, typeof(TEntity).Name, currentProvider.EntityCreationalFactoryType, currentProvider.EnableEntityTracking);
				}
				else
					c = new TEntity();
				if (!currentProvider.EnableEntityTracking || c.EntityState == EntityState.Added
					|| (currentProvider.CurrentLoadPolicy == LoadPolicy.PreserveChanges && c.EntityState == EntityState.Unchanged)
					|| (currentProvider.CurrentLoadPolicy == LoadPolicy.DiscardChanges && c.EntityState != EntityState.Unchanged))
				{
					c.SuppressEntityEvents = true;
					read(c, reader);
					c.EntityTrackingKey = key;
					c.AcceptChanges();
					c.SuppressEntityEvents = false;
				}
				rows.Add(c);
			}
			return rows;
		}

		#region Deep load and save gates
		/// <summary>
		/// Whether the relation named by key ("Type|Property") is followed: once a session, and as
		/// the child types and their Include/Exclude say (every relation when no type is given).
		/// </summary>
		protected bool CanDeepLoad(object entity, string key, DeepLoadType deepLoadType, DeepSession innerList)
		{
			return Follow(entity, key, deepLoadType == DeepLoadType.IncludeChildren, innerList);
		}

		protected bool CanDeepSave(object entity, string key, DeepSaveType deepSaveType, DeepSession innerList)
		{
			return Follow(entity, key, deepSaveType == DeepSaveType.IncludeChildren, innerList);
		}

		private static bool Follow(object entity, string key, bool include, DeepSession innerList)
		{
			string typeName = key.Split('|')[0];
			bool named = innerList.ChildTypes != null && Array.Exists(innerList.ChildTypes, t => t.Name == typeName || (t.IsGenericType && t.GetGenericArguments()[0].Name == typeName));
			bool wanted = innerList.ChildTypes == null || innerList.ChildTypes.Length == 0 ? true : (include ? named : !named);
			return wanted && innerList.Visit(System.Runtime.CompilerServices.RuntimeHelpers.GetHashCode(entity) + "|" + key);
		}
		#endregion
	}
}
