using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;

namespace Privenex.ZaltanoAvisos.Entities
{
	/// <summary>
	/// A bindable list of entities. Each entity in it knows the list (ParentCollection); a row a
	/// grid adds through AddNew is a binding row until it is ended, and is dropped (its
	/// OnCancelAddNew raised) when cancelled.
	/// </summary>
	[Serializable]
	public class TList<T> : BindingList<T>, ICloneable, ICloneableEx where T : EntityBase, new()
	{
		[NonSerialized]
		private T addedNew;

		public TList() { }

		public TList(IList<T> items)
		{
			foreach (T item in items)
				Add(item);
		}

		protected override object AddNewCore()
		{
			T entity = (T)base.AddNewCore();
			entity.bindingIsNew = true;
			addedNew = entity;
			return entity;
		}

		public override void EndNew(int itemIndex)
		{
			if (addedNew != null && itemIndex >= 0 && itemIndex < Count && Items[itemIndex] == addedNew)
			{
				addedNew.bindingIsNew = false;
				addedNew = null;
			}
			base.EndNew(itemIndex);
		}

		protected override void InsertItem(int index, T item)
		{
			item.ParentCollection = this;
			base.InsertItem(index, item);
		}

		protected override void SetItem(int index, T item)
		{
			Items[index].ParentCollection = null;
			item.ParentCollection = this;
			base.SetItem(index, item);
		}

		public override void CancelNew(int itemIndex)
		{
			T item = addedNew != null && itemIndex >= 0 && itemIndex < Count ? Items[itemIndex] : null;
			bool wasNew = item != null && item.bindingIsNew;
			base.CancelNew(itemIndex);
			if (item != null && !Items.Contains(item))
				Dropped(item, wasNew);
		}

		protected override void RemoveItem(int index)
		{
			T item = Items[index];
			bool wasNew = item.bindingIsNew;
			base.RemoveItem(index);
			Dropped(item, wasNew);
		}

		/// <summary>An entity left the list; a binding row that leaves it is a cancelled add
		/// (wasNew is read before the base class ends the add on removal).</summary>
		private void Dropped(T item, bool wasNew)
		{
			item.ParentCollection = null;
			if (item == addedNew)
				addedNew = null;
			if (wasNew)
			{
				item.bindingIsNew = false;
				System.Reflection.MethodInfo cancel = typeof(T).GetMethod("OnCancelAddNew", Type.EmptyTypes);
				if (cancel != null)
					cancel.Invoke(item, null);
			}
		}

		protected override void ClearItems()
		{
			foreach (T item in Items)
				item.ParentCollection = null;
			addedNew = null;
			base.ClearItems();
		}

		/// <summary>Called by an entity of the list when one of its columns changed.</summary>
		public void EntityChanged(T entity)
		{
			int index = IndexOf(entity);
			if (index >= 0 && RaiseListChangedEvents)
				OnListChanged(new ListChangedEventArgs(ListChangedType.ItemChanged, index));
		}

		/// <summary>True when an entity of the list is added, changed or deleted.</summary>
		public bool IsDirty
		{
			get
			{
				foreach (T item in Items)
					if (item.IsDirty) return true;
				return false;
			}
		}

		public void AcceptChanges()
		{
			foreach (T item in Items)
				item.AcceptChanges();
		}

		public T[] ToArray()
		{
			T[] array = new T[Count];
			CopyTo(array, 0);
			return array;
		}

		#region Copy
		public TList<T> Copy()
		{
			return (TList<T>)Clone(new Hashtable());
		}

		public object Clone()
		{
			return Copy();
		}

		/// <summary>A list of copies; an entity already copied elsewhere in the graph is reused.</summary>
		public object Clone(IDictionary existingCopies)
		{
			if (existingCopies == null)
				existingCopies = new Hashtable();
			TList<T> copy = new TList<T>();
			existingCopies[this] = copy;
			foreach (T item in Items)
			{
				object itemCopy = existingCopies.Contains(item) ? existingCopies[item] : ((ICloneableEx)item).Clone(existingCopies);
				copy.Add((T)itemCopy);
			}
			return copy;
		}
		#endregion
	}
}
