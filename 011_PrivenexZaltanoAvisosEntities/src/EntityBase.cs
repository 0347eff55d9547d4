using System;
using System.ComponentModel;
using Privenex.ZaltanoAvisos.Entities.Validation;

namespace Privenex.ZaltanoAvisos.Entities
{
	/// <summary>
	/// What the generated entities and the entity factory name an entity by; its members are
	/// EntityBase's.
	/// </summary>
	public interface IEntity
	{
	}

	/// <summary>
	/// The base of the generated entities: property change events, change state, validation
	/// (IDataErrorInfo over the broken rules) and the binding flag a TList sets on AddNew.
	/// </summary>
	[Serializable]
	public abstract class EntityBase : IEntity, INotifyPropertyChanged, INotifyPropertyChanging, IDataErrorInfo
	{
		/// <summary>True from a TList's AddNew until the row is ended or cancelled.</summary>
		[NonSerialized]
		protected internal bool bindingIsNew;
		[NonSerialized]
		private ValidationRules _validationRules;

		[field: NonSerialized]
		public event PropertyChangedEventHandler PropertyChanged;
		[field: NonSerialized]
		public event PropertyChangingEventHandler PropertyChanging;

		public abstract string TableName { get; }
		public abstract string[] TableColumns { get; }
		public abstract EntityState EntityState { get; set; }
		public abstract string EntityTrackingKey { get; set; }
		public abstract object ParentCollection { get; set; }
		public abstract void CancelChanges();

		public virtual bool IsPropertyChanged(string columnName) { return false; }

		/// <summary>The entity now matches the database: Unchanged, no longer a new binding row.</summary>
		public virtual void AcceptChanges()
		{
			bindingIsNew = false;
			EntityState = EntityState.Unchanged;
		}

		/// <summary>Marks the row for deletion on the next save; a row never saved is just dropped.</summary>
		public virtual void MarkToDelete()
		{
			if (EntityState != EntityState.Added)
				EntityState = EntityState.Deleted;
		}

		[Browsable(false)] public bool IsDirty { get { return EntityState != EntityState.Unchanged; } }
		[Browsable(false)] public bool IsDeleted { get { return EntityState == EntityState.Deleted; } }
		[Browsable(false)] public bool SuppressEntityEvents { get; set; }
		[Browsable(false)] public bool IsEntityTracked { get; set; }

		protected virtual void OnPropertyChanging(string propertyName)
		{
			if (!SuppressEntityEvents && PropertyChanging != null)
				PropertyChanging(this, new PropertyChangingEventArgs(propertyName));
		}

		/// <summary>Checks the rules of the changed property, then tells the listeners.</summary>
		protected virtual void OnPropertyChanged(string propertyName)
		{
			if (SuppressEntityEvents)
				return;
			ValidationRules.ValidateRules(propertyName);
			if (PropertyChanged != null)
				PropertyChanged(this, new PropertyChangedEventArgs(propertyName));
		}

		#region Validation
		protected virtual void AddValidationRules() { }

		[Browsable(false)]
		protected ValidationRules ValidationRules
		{
			get
			{
				if (_validationRules == null)
				{
					_validationRules = new ValidationRules(this);
					AddValidationRules();
				}
				return _validationRules;
			}
		}

		/// <summary>Runs every rule; the broken ones show in Error and the column indexer.</summary>
		public virtual void Validate()
		{
			ValidationRules.ValidateRules(null);
		}

		[Browsable(false)]
		public virtual bool IsValid
		{
			get { Validate(); return ValidationRules.IsValid; }
		}

		[Browsable(false)]
		public virtual string Error
		{
			get { return ValidationRules.GetErrors(null); }
		}

		string IDataErrorInfo.this[string columnName]
		{
			get { return ValidationRules.GetErrors(columnName); }
		}
		#endregion
	}
}
