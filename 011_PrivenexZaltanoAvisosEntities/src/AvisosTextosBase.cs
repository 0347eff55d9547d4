using System;
using System.Data;
using System.Collections;
using System.Collections.Generic;
using System.Xml.Serialization;
using System.ComponentModel;
using System.Globalization;

using Privenex.ZaltanoAvisos.Entities;
using Privenex.ZaltanoAvisos.Entities.Validation;



namespace Privenex.ZaltanoAvisos.Entities
{
	///<summary>
	/// This class is the base class for the AvisosTextos and AvisosTextosView classes.	
	///</summary>	
	[Serializable()]
	[CLSCompliant(true)]
	[DataObject(true)]
	public abstract class AvisosTextosBase : EntityBase, Privenex.ZaltanoAvisos.Entities.IAvisosTextos, IEntityId<AvisosTextosKey>, IEntity, System.IComparable, System.ICloneable, ICloneableEx, IEditableObject, IComponent, System.IDisposable, INotifyPropertyChanged
	{
		#region Custom Property Change Events

		#region ColumnChanging and ColumnChanged Events

		// private event handler
		[NonSerialized()]
		private AvisosTextosEventHandler onColumnChanging;
		/// <summary>
		/// Handlers are not serialized, so a deserialized entity starts with no ColumnChanging or
		/// ColumnChanged subscribers.
		/// </summary>
		[NonSerialized()]
		private AvisosTextosEventHandler onColumnChanged;
		
		///<summary>
		/// ColumnChanging event handler
		/// </summary>		
		public event AvisosTextosEventHandler ColumnChanging
		{
			add { onColumnChanging = (AvisosTextosEventHandler)System.Delegate.Combine(onColumnChanging, value);	}
			remove { onColumnChanging = (AvisosTextosEventHandler)System.Delegate.Remove(onColumnChanging, value);	}
		}
				
		///<summary>
		/// ColumnChanged event handler
		/// </summary>			
		public event AvisosTextosEventHandler ColumnChanged
		{
			add { onColumnChanged = (AvisosTextosEventHandler)System.Delegate.Combine(onColumnChanged, value);	}
			remove { onColumnChanged = (AvisosTextosEventHandler)System.Delegate.Remove(onColumnChanged, value);	}
		}
		#endregion ColumnChanging and ColumnChanged Events
		#endregion
		
		#region Constructors
		
		///<summary>
		/// Creates a new <see cref="AvisosTextosBase"/> instance.
		///</summary>
		public AvisosTextosBase()
		{
			// Every instance starts with its own data holder, whose state defaults to Added, so a
			// new entity counts as Added until loaded or accepted.
			this.entityData = new AvisosTextosEntityData();
			this.backupData = null;
		}
		
		///<summary>
		/// Creates a new <see cref="AvisosTextosBase"/> instance.
		///</summary>
		///<param name="_texto"></param>
		public AvisosTextosBase(System.String _texto)
		{
			this.entityData = new AvisosTextosEntityData();
			this.backupData = null;
			
			// Going through the property setter raises the change events and column hooks, unlike
			// writing the data holder directly.
			this.Texto = _texto;
		}
		
		///<summary>
		/// A simple factory method to create a new <see cref="AvisosTextos"/> instance.
		///</summary>
		///<param name="_texto"></param>
		///<returns></returns>	
		public static AvisosTextos CreateAvisosTextos(System.String _texto)
		{
			// The entity is built with the default constructor and Texto is set afterwards, so Id
			// stays 0 and the state stays Added.
			AvisosTextos newAvisosTextos = new AvisosTextos();
		
			newAvisosTextos.Texto = _texto;

			return newAvisosTextos;
			
		}
				
		#endregion Constructors
		
		#region Public Properties
		
		///<summary>
		/// 
		///</summary>
		[DataObjectField(true, true, false )]
        [Description("")]
		[Bindable(BindableSupport.Yes)]
		[ReadOnly(false)]
		public virtual System.Int32 Id 
		{
			get { return entityData.Id; }

			set
			{
				if (entityData.Id != value)
				{
					OnPropertyChanging("Id");
					// The old value is passed to ColumnChanging, while ColumnChanged below
					// receives the new one.
					this.OnColumnChanging(AvisosTextosColumn.Id, entityData.Id);
					entityData.Id = value;
					// The cached key is kept in step with the entity so lookups by key see the new
					// Id; the key's own setter writes back here, but the inequality check above
					// stops that from looping.
					EntityId.Id = value;
					// Only Unchanged moves to Changed; Added or Deleted entities keep their state
					// so a new row is still inserted rather than updated.
					if (this.EntityState == EntityState.Unchanged)
					{
						this.EntityState = EntityState.Changed;
					}
					this.OnColumnChanged(AvisosTextosColumn.Id, entityData.Id);
					OnPropertyChanged("Id");
				}
			}
		}
		
		///<summary>
		/// 
		///</summary>
		[DataObjectField(false, false, true, 2000)]
        [Description("")]
		[Bindable(BindableSupport.Yes)]
		public virtual System.String Texto 
		{
			get { return entityData.Texto; }

			set
			{
			
				// Assigning the same text, including null to null, raises no events and leaves the
				// state untouched.
				if(entityData.Texto == value)
				{
					return;
				}

				OnPropertyChanging("Texto");
				this.OnColumnChanging(AvisosTextosColumn.Texto, entityData.Texto);
				entityData.Texto = value;
				
				if (this.EntityState == EntityState.Unchanged)
				{
					this.EntityState = EntityState.Changed;
				}
				this.OnColumnChanged(AvisosTextosColumn.Texto, entityData.Texto);
				OnPropertyChanged("Texto");
			}
		}
		
		[Bindable(BindableSupport.Yes)]
		public virtual TList<Avisos> AvisosCollection
		{
			get { return entityData.AvisosCollection; }
			// Setting the collection bypasses change tracking and events; it does not mark the
			// entity as Changed.
			set { entityData.AvisosCollection = value; }
		}
		#endregion Public Properties
		
		#region Validation
		///<summary>
		/// Overide this method to add Field Level Validation Rules.
		/// </summary>
		protected override void AddValidationRules()
		{
			// Texto longer than 2000 characters is reported as a rule failure rather than rejected
			// in the setter, matching the 2000 size in DataObjectField.
			ValidationRules.AddRule(CommonRules.StringMaxLength,
				new CommonRules.MaxLengthRuleArgs("Texto", "Texto", 2000));
		}
		#endregion
		
		#region Source Delegates
		///<summary>
		/// Gets a string representing the name of the table these entities access and stored in.
        /// This property is read-only.
		///</summary>		
		[XmlIgnore]
		[Browsable(false)]
		public override string TableName
		{
			get
			{
				return "AvisosTextos";
			}
		} 
		
		///<summary>
		/// Gets an array of strings naming the columns "int32 Id,System.String texto"
		/// This property is read-only.
		///</summary>	
		[XmlIgnore]
		[Browsable(false)]
		public override string[] TableColumns
		{
			get
			{
				// Column names here are lower case, unlike the property names Id and Texto used in
				// change events.
				return new string[]{"id","texto"};
			}
		}

		#endregion
		#region CancelAddNew Event
		///<summary>
		/// Delegate CancelAddNew
		/// </summary>		
		public delegate void CancelAddNewEventHandler(object sender, System.EventArgs e);
		
		[NonSerialized()]
		private CancelAddNewEventHandler onCancelAddNew;
		
		///<summary>
		/// CancelAddNew event handler
		/// </summary>		
		public event CancelAddNewEventHandler CancelAddNew
		{
			add { onCancelAddNew = (CancelAddNewEventHandler)System.Delegate.Combine(onCancelAddNew, value);	}
			remove { onCancelAddNew = (CancelAddNewEventHandler)System.Delegate.Remove(onCancelAddNew, value);	}
		}		
		
		///<summary>
		/// Raises the CancelAddNew event for this instance
		/// </summary>
		public void OnCancelAddNew()
		{
			if(!SuppressEntityEvents)
			{
				CancelAddNewEventHandler handler = onCancelAddNew;
				if(handler != null ) handler(this, EventArgs.Empty);
			}
		}
		#endregion
		#region Parent Interface
		void System.ComponentModel.IEditableObject.BeginEdit() 
		{
			// Nested BeginEdit calls are ignored, so only the snapshot taken at the first call is
			// restored on cancel.
			if (!inTxn) 
			{
				backupData = this.entityData.Clone() as AvisosTextosEntityData;
				inTxn = true;
			}
		}
		void System.ComponentModel.IEditableObject.CancelEdit() 
		{
			if (inTxn) 
			{
				// The whole data holder is swapped back, so the entity state and linked collection
				// revert together with Id and Texto.
				this.entityData = backupData;
				backupData = null;
				inTxn = false;
				// A row added through binding and then cancelled is removed from its owning list,
				// undoing the add.
				if (this.bindingIsNew) 
				{
					if (this.parentCollection != null) 
					{
						this.parentCollection.Remove((AvisosTextos)this);
					}
				}
			}
		}
		void System.ComponentModel.IEditableObject.EndEdit() 
		{
			if (inTxn) 
			{
				this.backupData = null;
				// When nothing is dirty, a new binding row keeps its current state, but the new
				// flag is cleared below anyway.
				if (this.IsDirty) 
				{
					if (this.bindingIsNew) 
					{
						this.EntityState = EntityState.Added;
						bindingIsNew = false;
					} 
					else 
					{
						if (EntityState == EntityState.Unchanged)
						{
							this.EntityState = EntityState.Changed;
						} 
					}
				}
				bindingIsNew = false;
				inTxn = false;
				
			}
		}
		
		[XmlIgnore, Browsable(false)]
		public override Object ParentCollection
		{
			get { return this.parentCollection; }
			set
			{ 
				// Any object that is not a TList of AvisosTextos sets the parent to null instead
				// of throwing.
				this.parentCollection = value as TList<AvisosTextos>;
			}
		}
				
		private void OnEntityChanged() 
		{
			// List notification is held back while an edit is open, so the parent list only hears
			// about committed changes.
			if (!SuppressEntityEvents && !inTxn) 
			{
				if (parentCollection != null) 
				{
					parentCollection.EntityChanged(this as AvisosTextos);
				}
			}
		}
		#endregion Parent Interface
		
		#region Duplicate Interface
		
		#region Copy
		///<summary>
		/// Copy this instancce into a new AvisosTextos
		///</summary>
		protected virtual AvisosTextos Copy(IDictionary existingCopies)
		{			
			// The dictionary maps each original to its copy; it is shared through the recursive
			// copy of the linked notices so shared objects are copied once.
			if (existingCopies == null) existingCopies = new System.Collections.Hashtable(); 

			AvisosTextos newAvisosTextos = new AvisosTextos();
			// The copy is registered before its children are copied; adding the same original
			// twice to one dictionary throws.
			existingCopies.Add(this, newAvisosTextos);
			// Events are suppressed so setting Id and Texto on the copy does not notify handlers
			// or any parent list.
			newAvisosTextos.SuppressEntityEvents = true;

			newAvisosTextos.Id = Id;
			newAvisosTextos.Texto = Texto;
			newAvisosTextos.AvisosCollection = (Privenex.ZaltanoAvisos.Entities.TList<Avisos>) MakeCopyOf(AvisosCollection, existingCopies);
			// The state is copied last because the setters above would otherwise have left it as
			// set by them.
			newAvisosTextos.EntityState = this.EntityState;
			newAvisosTextos.SuppressEntityEvents = false;

			
			return newAvisosTextos; 
		}
		
		///<summary>
		/// Copy
		///</summary>
        ///<remarks> 
        /// Warning !!! Using this method may cause inbounded recursion
        ///</remarks>
		public virtual AvisosTextos Copy()
		{
			return this.Copy(null);
		}
		#endregion
		
		#region Clone
		
		///<summary>
        /// Clone
        ///</summary>
        ///<remarks>This method mey cause inbounded recursion!!!</remarks>
		public object Clone()
		{
			return this.Copy(null);
		}
		
		///<summary>
		/// Clone
		///</summary>
		///<param name="existingCopies"></param>
		///<returns></returns>
		public object Clone(IDictionary existingCopies)
		{
			return this.Copy(existingCopies);
		}
		#endregion
		
		#region MakeCopyOf
		
		///<summary>
		/// Recursively creates a copy of the specified <see cref="Object"/> which must implement <see cref="System.ICloneable"/> or <see cref="Privenex.ZaltanoAvisos.Entities.ICloneableEx"/>.
		///</summary>
		///<param name="x"></param>
		///<returns></returns>
		public static object MakeCopyOf(object x)
		{
			if (x == null) {return null; }
			// Without a dictionary, related objects are cloned independently, so a graph with
			// cycles can recurse without end.
			if (x is System.ICloneable)
				return ((System.ICloneable)x).Clone();
			else
				throw new System.NotSupportedException("Object Does Not Implement the ICloneable Interface.");
		}
		
		///<summary>
		/// Recursively creates a copy of the specified <see cref="System.Object"/> which must implement <see cref="ICloneable"/> or <see cref="ICloneableEx"/>.
		///</summary>
		///<param name="x"></param>
		///<returns></returns>
		///<param name="existingCopies"></param>
		public static object MakeCopyOf(object x, System.Collections.IDictionary existingCopies)
		{
			if (x == null) {return null; }
			// The dictionary-aware clone is preferred so already-copied objects in the graph can
			// be reused.
			if (x is Privenex.ZaltanoAvisos.Entities.ICloneableEx)
				return ((Privenex.ZaltanoAvisos.Entities.ICloneableEx)x).Clone(existingCopies);
			else if (x is System.ICloneable)
				return ((System.ICloneable)x).Clone();
			else
				throw new System.NotSupportedException("Object Does Not Implement the ICloneable or IClonableEx Interface.");
		}
		
		#endregion
		
		#region DeepCopy
		///<summary>
		/// Makes a deep copy of this AvisosTextos and its property graph to proved an absolute clean copy.
		///</summary>
		public virtual AvisosTextos DeepCopy()
		{
			return EntityHelper.Clone<AvisosTextos>(this as AvisosTextos);
		}
		#endregion
		
		#endregion
		
		#region Misc Methods
		///<summary>
		/// Cancels the current changes on the Entity thus reverting it to its original state and
		/// and overriding any pending changes.  Use this when discarding or cancelling entity changes
		/// and you need to revert the entity back to its previous state.
		/// </summary>
		public override void CancelChanges()
		{
			((IEditableObject) this).CancelEdit();			
			
			// The edit cancel runs first and is then overwritten, so the result always comes from
			// the last accepted data, or an empty holder if nothing was accepted.
			entityData = null;
			if (_originalData != null)
			{
				// A clone is restored so later edits cannot alter the stored original values.
				entityData = _originalData.Clone() as AvisosTextosEntityData;
			}
			else
			{
				entityData = new AvisosTextosEntityData();
			}
		}

		///<summary>
		/// Accepts any changes made to this <see cref="AvisosTextos"/> instance.  
		/// <note type="warning">This will mark this instance as Dereived/Clean, so
		/// any changes made will not be commited when saving changes.</note>
		///</summary>
		public override void AcceptChanges()
		{
			base.AcceptChanges();

			//copy current data to _originalData
			_originalData = null;
			// The snapshot is taken after the base call and is what IsPropertyChanged,
			// HasDataChanged and GetOriginalEntity compare against.
			_originalData = entityData.Clone() as AvisosTextosEntityData;
			
		}

		///<summary>
		/// Checks if a property value has changed from its original value.
		///</summary>
		public bool IsPropertyChanged(AvisosTextosColumn column)
		{
			if (_originalData == null)
			{
				return true;
			}
			switch(column)
			{
				case AvisosTextosColumn.Id:
					// The original snapshot only exists after AcceptChanges; before that it is
					// null.
					return !(entityData.Id.Equals(_originalData.Id));
				case AvisosTextosColumn.Texto:
					return !Object.Equals(entityData.Texto, _originalData.Texto);
				default:
					// Columns not listed here are reported as unchanged.
					return false;
			}
		}

		///<summary>
		/// Checks if the value of the named column has changed from its original value.
		///</summary>
		public override bool IsPropertyChanged(string columnName)
		{
			// The name must match an AvisosTextosColumn member, such as "Texto"; the lower-case
			// table column names are a different spelling.
			return IsPropertyChanged(EntityHelper.GetEnumValue<AvisosTextosColumn>(columnName));
		}
		
		///<summary>
		/// Determines whether any properties have been changed on this instance.
		/// Only top-level properties are checked, not the property graph.
		///</summary>
		///<returns></returns>
		public bool HasDataChanged()
		{
			if (_originalData == null)
			{
				return true;
			}
			bool hasChanged = false;
			// Both fields are always checked, so every difference is counted.
			hasChanged |= !(entityData.Id.Equals(_originalData.Id));
			hasChanged |= !Object.Equals(entityData.Texto, _originalData.Texto);

			return hasChanged;
		}

		///<summary>
		/// Gets the original value of the entity from when it was loaded from the datasource.
		/// If the entity was not loaded from the database or has been cleared, the CurrentInstance is returned.
		///</summary>
		public AvisosTextos GetOriginalEntity()
		{
			if(_originalData != null)
			{
				// The rebuilt entity carries only the original Texto; its Id is 0 and its state is
				// Added.
				return CreateAvisosTextos(_originalData.Texto);
			}
			else
			{
				//return copy of current entity since this was created and not loaded from database
				return (AvisosTextos) Clone();
			}
		}

		///<summary>
		///Indicates whether the current instance is equal to another instance of the same type. 
		///</summary>
		///<param name="Object1"></param>
		///<returns>
		///true if the current instance is equal to the other instance; otherwise, false.
		///</returns>
		public override bool Equals(object Object1)
		{
			// compare reference type or null
			if(Object1 == null || Object1 == System.DBNull.Value
				|| !(Object1 is AvisosTextosBase))
			{
				return false;
			}

			// Equality is by value, so two distinct instances with the same Id and Texto are
			// equal.
			return AvisosTextosBase.ValueEquals(this, (AvisosTextosBase) Object1);
		}
		
	
		///<summary>
		///Serves as a hash function for a particular type, suitable for use in hashing algorithms and data structures like a hash table.
		///</summary>
		///<returns>
		///A hash code for the current <see cref="Object"/>.
		///</returns>
		public override int GetHashCode()
		{
			// The hash uses the same fields as ValueEquals, so equal entities hash alike; a null
			// Texto hashes like an empty string. For example Id 5 with text "a" gives 5 XOR the
			// hash of "a".
			return this.Id.GetHashCode()  ^  ((this.Texto == null) ? string.Empty : (Texto.ToString())).GetHashCode() ;
		}
		
		///<summary>
		///Indicates whether the current instance is equal to another instance of the same type. 
		///</summary>
		///<param name="toObject">An AvisosTextos instance to compare to the current instance. </param>
		///<returns>
		///true if the current instance is equal to the other instance; otherwise, false.
		///</returns>
		///<remarks>
		///Unlike Equals, this method does not compare the reference type instances for equality, 
		///but instead compares the property values of the instances passed to it.
		///</remarks>
		public virtual bool Equals(AvisosTextosBase toObject)
		{
			if (toObject == null){ return false;}

			//value comparison
			return Privenex.ZaltanoAvisos.Entities.AvisosTextosBase.ValueEquals(this, toObject);
		}
		
		///<summary>
		/// Compares the values of two <see cref="AvisosTextos"/> instances.
		///</summary>
		///<remarks>
		///Unlike the "Equals" and "==" and "!=" member operator, this method checks for value equality.
		///Use this method to determine if two instances have the same property values.
		///</remarks>
		public static bool ValueEquals(AvisosTextosBase Object1, AvisosTextosBase Object2)
		{
			//if both are null, return true
			if(Object1 == null && Object2 == null)
				return true;
				
			//if either are null, return false
			if(Object1 == null ^ Object2 == null)
				return false;
						
			//value equality check
			bool  _equals = true;

			if (Object1.Id != Object2.Id)
			{
				_equals = false;
			}

			// Two null texts count as equal; one null and one non-null do not.
			if (Object1.Texto != null && Object2.Texto != null)
			{
				if (Object1.Texto != Object2.Texto)
				{
					_equals = false;
				}
			}
			else if (Object1.Texto == null ^ Object2.Texto == null)
			{
				_equals = false;
			}

			return _equals;
		}

		///<summary>
		///Implements IComparable interface
		///</summary>
		public virtual int CompareTo(object obj)
		{
			throw new NotImplementedException();
		}
		#endregion


		#region IComponent Interface

		///<summary>
		/// Gets or sets a site of the component.
		///</summary>
		[XmlIgnore, SoapIgnore, Browsable(false)]
		public ISite Site
		{
			get{ return _site; }
			set{ _site = value; }
		}

		#region Disposed Event

		// Disposed Event
		/// <summary>
		/// Event Fires when the object is Disposed.
		/// </summary>
		public event EventHandler Disposed
		{
			add {onDisposed = (EventHandler)Delegate.Combine(onDisposed, value);}
			remove{onDisposed = (EventHandler)Delegate.Remove(onDisposed, value);}
		}

		/// <summary>
		/// Raises the Disposed event.
		/// </summary>
		public virtual void Dispose()
		{
			// The parent list is dropped before the Disposed event fires, so handlers see a
			// detached entity.
			parentCollection = null;
			Dispose(true);
			System.GC.SuppressFinalize(this);
		}

		/// <summary>
		/// Raises the Disposed event when disposing.
		/// </summary>
		protected virtual void Dispose(bool disposing)
		{
			if(disposing)
			{
				// Call custom event hook
				System.EventHandler eh = onDisposed;
				if(eh!=null){eh(this, EventArgs.Empty);}
			}
		}
		#endregion Disposed Event

		#endregion	



		private AvisosTextosEntityData entityData;
		private AvisosTextosEntityData _originalData;
		private AvisosTextosEntityData backupData;
		private string entityTrackingKey;
		private ISite _site;
		
		/// <summary>
		/// 	Protected EntityKey object reference used internally
		/// </summary>
		private AvisosTextosKey _entityId;
		
		///<summary>
		/// Gets and sets the EntityKey Id for this entity.
		///</summary>
		[XmlIgnore]
		public virtual AvisosTextosKey EntityId
		{
			get
			{
				if ( this._entityId == null ) 
				{
					// The key is created lazily from the current Id and linked to this entity.
					this._entityId = new AvisosTextosKey(this); 
				}
				
				return this._entityId; 
			}
			set 
			{ 
				// Setting a key links it back to this entity so a later change to the key's Id
				// updates the entity.
				if ( value != null )
					value.Entity = this; 
					
				this._entityId = value; 
			}
		}

		
		/// <summary>
		/// 	Represents an entity state 
		/// </summary>
		[XmlIgnore]
		[Browsable(false)]
		public override EntityState EntityState
		{
			get { return entityData.EntityState; }
			set { entityData.EntityState = value; }
		}

		/// <summary>
		/// Protected reference to TList{AvisosTextos}->DataRepository.AvisosTextosProvider.DeepLoad
		/// </summary>
		[NonSerialized()]
		private TList<AvisosTextos> parentCollection;
		
		[NonSerialized()]
		private EventHandler onDisposed;
		
		
		[XmlIgnore]
		public override string EntityTrackingKey
		{
			get
			{
				if(this.entityTrackingKey == null)
				{
					// The key is built once from the Id at first use and then cached; changing Id
					// afterwards does not change it. For Id 12 it is "AvisosTextos|12".
					entityTrackingKey = new System.Text.StringBuilder("AvisosTextos")
					.Append("|").Append( this.Id.ToString()).ToString();
				}
			
				return entityTrackingKey;
			}
			set
			{
				// A null assignment is ignored, so the key cannot be cleared this way.
				if (value != null)
				{
					this.entityTrackingKey = value;
				}
			}
		}
		
		/// <summary>
		/// Provides a string that represents the current object.
		/// </summary>
		public override string ToString()
		{
			System.Globalization.CultureInfo ci = System.Globalization.CultureInfo.InvariantCulture;
			// Format index 3 is the type name, 2 the line break and 4 the error text, so the type
			// name comes first in the output.
			return string.Format
			(
            ci,
			@"{3}{2}- Id: {0}{2}- Texto: {1}{2}{4}", 
			
			this.Id , 
			(this.Texto == null) ? string.Empty : (this.Texto.ToString())
			 , System.Environment.NewLine, GetType(),
			(this.Error.Length == 0) ? string.Empty : string.Format("- Error: {0}\n", this.Error));
		}

		#region Source Column Change Events
		///<summary>
		/// Occurs when a specified column value is changing.
		///</summary>
		public virtual void OnColumnChanging(AvisosTextosColumn column)
		{
			this.OnColumnChanging(column, null);
		}

		///<summary>
		/// Occurs when a specified column value has changed.
		///</summary>
		public virtual void OnColumnChanged(AvisosTextosColumn column)
		{
			this.OnColumnChanged(column, null);
		}

		///<summary>
		/// Occurs when a specified column has changing with value about to be set.
		///</summary>
		public virtual void OnColumnChanging(AvisosTextosColumn column, object value)
		{
			// When changed entities are not tracked, the first change to a loaded entity removes
			// it from the manager so the shared cached instance is no longer handed out.
			if (this.IsEntityTracked && this.EntityState != EntityState.Added && !EntityManager.TrackChangedEntities)
			{
				Privenex.ZaltanoAvisos.Entities.EntityManager.StopTracking(entityTrackingKey);
			}

			if(!this.SuppressEntityEvents)
			{
				AvisosTextosEventHandler handler = onColumnChanging;
				if(handler != null )
				{
						handler(this, new AvisosTextosEventArgs(column, value));
				}
			}
			
		}

		///<summary>
		/// Occurs when a specified column value has changed.
		///</summary>
		public virtual void OnColumnChanged(AvisosTextosColumn column, object value)
		{
			if ( !this.SuppressEntityEvents )
			{
				AvisosTextosEventHandler handler = onColumnChanged;
				if(handler != null )
				{
						handler(this, new AvisosTextosEventArgs(column, value));
				}

				// The parent list is notified only when entity events are not suppressed.
				this.OnEntityChanged();
			}
		}
		#endregion Source Columns
		
		#region EntityData class
		[EditorBrowsableAttribute(EditorBrowsableState.Never)]
		[Serializable()]
		protected internal class AvisosTextosEntityData :
			ICloneable,  ICloneableEx
		{
			public AvisosTextosEntityData()
			{}
			
			public System.Int32 Id;
			public System.String Texto;
			
			/// <summary>
			/// A fresh data holder counts as a new row until loaded or accepted.
			/// </summary>
			private Privenex.ZaltanoAvisos.Entities.EntityState currentEntityState  
				= Privenex.ZaltanoAvisos.Entities.EntityState.Added;
			
			private Privenex.ZaltanoAvisos.Entities.TList<Privenex.ZaltanoAvisos.Entities.Avisos> _avisosIdAvisosTextos;	

			///<summary>
			/// 
			///</summary>
			public TList<Avisos> AvisosCollection
			{
				get
				{
					// The collection is created on first read, so reading it never yields null.
					if(_avisosIdAvisosTextos == null)
					{
						_avisosIdAvisosTextos = new TList<Avisos>();
					}
					
					return _avisosIdAvisosTextos;
				}
				
				set{ _avisosIdAvisosTextos = value; }
			}
			
			///<summary>
			/// 
			///</summary>
			[XmlIgnore()]
			[Browsable(false)]
			public EntityState EntityState
			{
				get { return currentEntityState; }
				set { currentEntityState = value; }
			}
			#region Clone Methods

			public object Clone()
			{		
				AvisosTextosEntityData _tmp = new AvisosTextosEntityData();
				_tmp.Id = this.Id;
				_tmp.Texto = this.Texto;
			
				// The private field is checked so cloning does not create an empty list that was
				// never used.
				if(_avisosIdAvisosTextos != null)
				{
					_tmp.AvisosCollection = (Privenex.ZaltanoAvisos.Entities.TList<Privenex.ZaltanoAvisos.Entities.Avisos>)AvisosTextosBase.MakeCopyOf(this.AvisosCollection);
				}
			
				_tmp.EntityState = this.EntityState;
				return _tmp;
			}
			
			public object Clone(System.Collections.IDictionary existingCopies)
			{
				if(existingCopies == null)
				{
					existingCopies = new System.Collections.Hashtable();
				}
				
				AvisosTextosEntityData _tmp = new AvisosTextosEntityData();
				_tmp.Id = this.Id;
				_tmp.Texto = this.Texto;
			
				// Unlike the plain clone, this path reads the property and so always gives the
				// copy a collection, even an empty one.
				_tmp.AvisosCollection = (Privenex.ZaltanoAvisos.Entities.TList<Privenex.ZaltanoAvisos.Entities.Avisos>)AvisosTextosBase.MakeCopyOf(this.AvisosCollection, existingCopies);
			
				_tmp.EntityState = this.EntityState;
				return _tmp;
			}
			#endregion
			
		}//End class
		#endregion	
		
		private bool inTxn;	
		
	}//End Class
	
	
	
	#region AvisosTextosEventArgs class
	
	///<summary>
	/// Provides data for the ColumnChanging and ColumnChanged events.
	///</summary>
	public class AvisosTextosEventArgs : System.EventArgs
	{
		private AvisosTextosColumn column;
		private object value;

		///<summary>
		/// Initializes a new instance of the <c>AvisosTextosEventArgs</c> class.
		///</summary>
		public AvisosTextosEventArgs(AvisosTextosColumn column)
		{
			this.column = column;
		}

		///<summary>
		/// Initializes a new instance of the <c>AvisosTextosEventArgs</c> class.
		///</summary>
		public AvisosTextosEventArgs(AvisosTextosColumn column, object value)
		{
			this.column = column;
			this.value = value;
		}

		///<summary>
		/// Gets the name of the column for the current event.
		///</summary>
		public AvisosTextosColumn Column
		{
			get {return column;}
		}

		///<summary>
		/// Gets the value for the current event.
		///</summary>
		public object Value
		{
			get {return value;}
		}
	}
	#endregion AvisosTextosEventArgs class
	
	#region AvisosTextosComparer Class
	///<summary>
	/// Compares two instances of the <see cref="AvisosTextos"/> class.
	///</summary>
	public class AvisosTextosComparer : System.Collections.Generic.IComparer<AvisosTextos>
	{
		AvisosTextosColumn whichComparison;

		///<summary>
		/// X default instance of the <c>AvisosTextosComparer</c> class.
		///</summary>
		public AvisosTextosComparer() { }

		///<summary>
		/// Initializes a new instance of the <c>AvisosTextosComparer</c> class.
		///</summary>
		public AvisosTextosComparer(AvisosTextosColumn column)
		{
			this.whichComparison = column;
		}

		///<summary>
		/// 
		///</summary>
		public bool Equals(AvisosTextos a, AvisosTextos b)
		{
			return this.Compare(a,b) == 0;
		}

		///<summary>
		/// 
		///</summary>		
		public int GetHashCode(AvisosTextos entity)
		{
			return entity.GetHashCode();
		}

		///<summary>
		/// 
		///</summary>
		public int Compare(AvisosTextos a, AvisosTextos b)
		{
			// With the default constructor the comparison uses the enum's default member name.
			EntityPropertyComparer c = 
				new EntityPropertyComparer(this.whichComparison.ToString());
			
			return c.Compare(a, b);
		}

		///<summary>
		/// Gets or sets the member variable specifying which column to compare on.
		///</summary>
		public AvisosTextosColumn WhichComparison
		{
			get{ return whichComparison;}
			set{ whichComparison = value;}
		}
		
	} // End class

	#endregion AvisosTextosComparer Class
}//End Entity Class
