using System;
using System.Collections;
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
		public TList() { }

		protected override object AddNewCore()
		{
			T entity = (T)base.AddNewCore();
			entity.bindingIsNew = true;
			return entity;
		}

		public override void EndNew(int itemIndex)
		{
			if (itemIndex >= 0 && itemIndex < Count)
				Items[itemIndex].bindingIsNew = false;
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

		protected override void RemoveItem(int index)
		{
			T item = Items[index];
			bool wasNew = item.bindingIsNew;
			base.RemoveItem(index);
			Dropped(item, wasNew);
		}

		/// <summary>An entity left the list; a binding row that leaves it (CancelNew removes it
		/// here too) is a cancelled add (wasNew is read before the base class ends the add on removal).</summary>
		private void Dropped(T item, bool wasNew)
		{
			item.ParentCollection = null;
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
			base.ClearItems();
		}

		/// <summary>Called by an entity of the list when one of its columns changed.</summary>
		public void EntityChanged(T entity)
		{
			int index = IndexOf(entity);
			if (index >= 0 && RaiseListChangedEvents)
				OnListChanged(new ListChangedEventArgs(ListChangedType.ItemChanged, index));
		}

		#region Copy
		public object Clone()
		{
			return Clone(new Hashtable());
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
