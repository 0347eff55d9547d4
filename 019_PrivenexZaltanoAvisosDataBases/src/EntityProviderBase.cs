using System;
using Privenex.ZaltanoAvisos.Entities;

namespace Privenex.ZaltanoAvisos.Data
{
	/// <summary>
	/// The base of every table provider: the operations each provider implements, their
	/// shorter overloads, Save by the entity's state, the deep load/save gates and the
	/// data-request events.
	/// </summary>
	public abstract class EntityProviderBase<TEntity, TKey> where TEntity : EntityBase, IEntityId<TKey>, new() where TKey : IEntityKey, new()
	{
		public event CommandEventHandler DataRequesting;
		public event CommandEventHandler DataRequested;

		protected virtual void OnDataRequesting(CommandEventArgs e)
		{
			if (DataRequesting != null) DataRequesting(this, e);
		}

		protected virtual void OnDataRequested(CommandEventArgs e)
		{
			if (DataRequested != null) DataRequested(this, e);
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
		public TEntity Get(TKey key) { return Get(null, key, 0, int.MaxValue); }
		public TEntity Get(TransactionManager transactionManager, TKey key) { return Get(transactionManager, key, 0, int.MaxValue); }

		public TList<TEntity> GetAll() { int count; return GetAll(null, 0, int.MaxValue, out count); }
		public TList<TEntity> GetAll(TransactionManager transactionManager) { int count; return GetAll(transactionManager, 0, int.MaxValue, out count); }

		public TList<TEntity> GetPaged(string whereClause, string orderBy, int start, int pageLength, out int count) { return GetPaged(null, whereClause, orderBy, start, pageLength, out count); }

		public TList<TEntity> Find(string whereClause) { int count; return Find(null, whereClause, 0, int.MaxValue, out count); }
		public TList<TEntity> Find(TransactionManager transactionManager, string whereClause) { int count; return Find(transactionManager, whereClause, 0, int.MaxValue, out count); }

		public bool Insert(TEntity entity) { return Insert(null, entity); }
		public bool Update(TEntity entity) { return Update(null, entity); }
		public bool Delete(TKey key) { return Delete(null, key); }
		public bool Delete(TEntity entity) { return Delete(null, entity); }
		public bool Delete(TransactionManager transactionManager, TEntity entity) { return Delete(transactionManager, entity.EntityId); }
		public void BulkInsert(TList<TEntity> entities) { BulkInsert(null, entities); }

		public void DeepLoad(TEntity entity) { DeepLoad(null, entity, false, DeepLoadType.ExcludeChildren, Type.EmptyTypes, new DeepSession()); }
		public void DeepLoad(TEntity entity, bool deep) { DeepLoad(null, entity, deep, DeepLoadType.ExcludeChildren, Type.EmptyTypes, new DeepSession()); }
		public void DeepLoad(TransactionManager transactionManager, TEntity entity, bool deep, DeepLoadType deepLoadType, params Type[] childTypes) { DeepLoad(transactionManager, entity, deep, deepLoadType, childTypes, new DeepSession { ChildTypes = childTypes }); }
		public bool DeepSave(TEntity entity) { return DeepSave(null, entity, DeepSaveType.ExcludeChildren, Type.EmptyTypes, new DeepSession()); }
		public bool DeepSave(TransactionManager transactionManager, TEntity entity, DeepSaveType deepSaveType, params Type[] childTypes) { return DeepSave(transactionManager, entity, deepSaveType, childTypes, new DeepSession { ChildTypes = childTypes }); }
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

		public TList<TEntity> Save(TList<TEntity> entities) { return Save(null, entities); }

		public virtual TList<TEntity> Save(TransactionManager transactionManager, TList<TEntity> entities)
		{
			foreach (TEntity entity in entities.ToArray())
				Save(transactionManager, entity);
			return entities;
		}
		#endregion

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
