#region Using Directives
using System;
using System.Collections;
using System.Data;
using System.Text;
using System.Xml.Serialization;
using System.ComponentModel;
using System.Globalization;

using Privenex.ZaltanoAvisos.Entities.Validation;
using Privenex.ZaltanoAvisos.Entities;
#endregion

namespace Privenex.ZaltanoAvisos.Entities
{	
	/// <summary>
	/// This object represents the properties and methods of a Catalogo object.
	/// </summary>
	[Serializable]
	[System.CLSCompliant(true)]
	[DataObject]
	public abstract class CatalogoBase : EntityBase, Privenex.ZaltanoAvisos.Entities.ICatalogo, IEntityId<CatalogoKey>, IEntity, System.ICloneable, ICloneableEx, System.ComponentModel.IEditableObject, System.ComponentModel.IComponent, System.IDisposable, System.ComponentModel.INotifyPropertyChanged
	{
		#region Variable Declarations
		/// <summary>
		/// Live field values and the entity state; the setters, CancelEdit and CancelChanges all
		/// replace or write this object.
		/// </summary>
		private CatalogoEntityData entityData;
		/// <summary>
		/// Snapshot taken by AcceptChanges; stays null until then, and the change checks read it
		/// directly.
		/// </summary>
		private CatalogoEntityData _originalData;
		/// <summary>
		/// Copy taken by BeginEdit and put back by CancelEdit; null when no edit is open.
		/// </summary>
		private CatalogoEntityData backupData;
		string entityTrackingKey;
		[NonSerialized]
		private TList<Catalogo> parentCollection;
		/// <summary>
		/// True between BeginEdit and EndEdit/CancelEdit; while set, the parent collection gets no
		/// change notifications.
		/// </summary>
		private bool inTxn = false;
		#endregion
		
		#region Events
		[NonSerialized]
		private CatalogoEventHandler onColumnChanging;
		[NonSerialized]
		private CatalogoEventHandler onColumnChanged;

		/// <summary>
		/// Occurs when a value for a particular Catalogo column is being changed.
		/// </summary>
		public event CatalogoEventHandler ColumnChanging
		{
			add { onColumnChanging += value; }
			remove { onColumnChanging -= value; }
		}
		
		/// <summary>
		/// Occurs when a value for a particular Catalogo column has been changed.
		/// </summary>
		public event CatalogoEventHandler ColumnChanged
		{
			add { onColumnChanged += value; }
			remove { onColumnChanged -= value; }
		}
		#endregion		
		
		#region Constructors
		/// <summary>
		/// Initializes a new instance of the <see cref="Catalogo"/> class.
		/// </summary>
		public CatalogoBase()
		{
			entityData = new CatalogoEntityData();
			backupData = null;
		}
		
		/// <summary>
		/// Initializes a new instance of the <see cref="Catalogo"/> class.
		/// </summary>
		/// <param name="_idcatalogo"></param>
		/// <param name="_descripcion"></param>
		/// <param name="_sufijoAa"></param>
		public CatalogoBase
			(
			string _idcatalogo,
			string _descripcion,
			string _sufijoAa
			)
		{
			this.entityData = new CatalogoEntityData();
			backupData = null;

			this.Idcatalogo = _idcatalogo;
			this.Descripcion = _descripcion;
			this.SufijoAa = _sufijoAa;
		}
		
        /// <summary>
        /// Create a new <see cref="Catalogo"/> instance.
        /// </summary>
        /// <param name="_idcatalogo"></param>
        /// <param name="_descripcion"></param>
        /// <param name="_sufijoAa"></param>
        /// <returns></returns>
		public static Catalogo CreateCatalogo
			(
			string _idcatalogo,
			string _descripcion,
			string _sufijoAa
			)
		{
			Catalogo newCatalogo = new Catalogo();
			
			newCatalogo.Idcatalogo = _idcatalogo;
			newCatalogo.Descripcion = _descripcion;
			newCatalogo.SufijoAa = _sufijoAa;
			
			return newCatalogo;
		}

		#endregion Constructors
		
		#region Properties
		[Description(""), DataObjectField(true, false, false, 20), Bindable(BindableSupport.Yes)]
		public virtual string Idcatalogo
		{
			get {return entityData.Idcatalogo; }
			
			set
			{
				// Setting the same value returns early, so no events fire and the state stays as
				// it is.
				if (entityData.Idcatalogo == value)
				{
					return;
				}
				
				OnPropertyChanging("Idcatalogo");
				// The event carries the old value here and the new value after the change.
				OnColumnChanging(CatalogoColumn.Idcatalogo, entityData.Idcatalogo);
				entityData.Idcatalogo = value;
			    // Keeps the cached key in step with the id; reading EntityId creates the key on
			    // first use.
			    EntityId.Idcatalogo = value;
				// Only Unchanged moves to Changed, so an Added or Deleted entity keeps its state.
				if(this.EntityState == EntityState.Unchanged)
				{
					this.EntityState = EntityState.Changed;
				}
				OnColumnChanged(CatalogoColumn.Idcatalogo, entityData.Idcatalogo);
				OnPropertyChanged("Idcatalogo");
			}
		}

		[Browsable(false)]
		public virtual string OriginalIdcatalogo
		{
			get {return entityData.OriginalIdcatalogo; }
			set {entityData.OriginalIdcatalogo = value; }
		}
		
		[Description(""), DataObjectField(false, false, true, 100), Bindable(BindableSupport.Yes)]
		public virtual string Descripcion
		{
			get {return entityData.Descripcion; }
			
			set
			{
				if (entityData.Descripcion == value)
				{
					return;
				}
				
				OnPropertyChanging("Descripcion");
				OnColumnChanging(CatalogoColumn.Descripcion, entityData.Descripcion);
				entityData.Descripcion = value;
				if(this.EntityState == EntityState.Unchanged)
				{
					this.EntityState = EntityState.Changed;
				}
				OnColumnChanged(CatalogoColumn.Descripcion, entityData.Descripcion);
				OnPropertyChanged("Descripcion");
			}
		}
		
		[Description(""), DataObjectField(false, false, true, 20), Bindable(BindableSupport.Yes)]
		public virtual string SufijoAa
		{
			get {return entityData.SufijoAa; }
			
			set
			{
				if (entityData.SufijoAa == value)
				{
					return;
				}
				
				OnPropertyChanging("SufijoAa");
				OnColumnChanging(CatalogoColumn.SufijoAa, entityData.SufijoAa);
				entityData.SufijoAa = value;
				if(this.EntityState == EntityState.Unchanged)
				{
					this.EntityState = EntityState.Changed;
				}
				OnColumnChanged(CatalogoColumn.SufijoAa, entityData.SufijoAa);
				OnPropertyChanged("SufijoAa");
			}
		}
		
		#endregion
		
		#region ValidationRules

		/// <summary>
		/// Adds the validation rules for this object.
		/// </summary>
		/// <remarks>
		/// Override this method to add additional validation rules. DO NOT alter the signature 
		/// of this method.
		/// </remarks>
		protected override void AddValidationRules()
		{
			// Idcatalogo is required and limited to 20 characters, as its DataObjectField length
			// says; the other fields may be null and are limited to 100 and 20.
			ValidationRules.AddRule(Privenex.ZaltanoAvisos.Entities.Validation.CommonRules.NotNull, new Privenex.ZaltanoAvisos.Entities.Validation.ValidationRuleArgs("Idcatalogo", "Idcatalogo"));
			ValidationRules.AddRule(Privenex.ZaltanoAvisos.Entities.Validation.CommonRules.StringMaxLength, new Privenex.ZaltanoAvisos.Entities.Validation.CommonRules.MaxLengthRuleArgs("Idcatalogo", "Idcatalogo", 20));
			ValidationRules.AddRule(Privenex.ZaltanoAvisos.Entities.Validation.CommonRules.StringMaxLength, new Privenex.ZaltanoAvisos.Entities.Validation.CommonRules.MaxLengthRuleArgs("Descripcion", "Descripcion", 100));
			ValidationRules.AddRule(Privenex.ZaltanoAvisos.Entities.Validation.CommonRules.StringMaxLength, new Privenex.ZaltanoAvisos.Entities.Validation.CommonRules.MaxLengthRuleArgs("SufijoAa", "Sufijo Aa", 20));
		}

		#endregion
				
		#region Table name
		[Browsable(false), XmlIgnore]
		public override string TableName
		{
			get { return "catalogo"; }		
		}

		#endregion

		#region Table Column name
		[Browsable(false), XmlIgnore]
		public override string[] TableColumns
		{
			get 
			{
				// Database column names in the same order as CatalogoColumn; note the different
				// case in "sufijoAA".
				return new string[]{ "idcatalogo","descripcion","sufijoAA"};
			}		
		}

		#endregion

		#region ICancelEvent

		public delegate void CancelAddNewEventHandler(object sender, EventArgs e);

		[NonSerialized]
		private CancelAddNewEventHandler cancelAddNewEvent;

		/// <summary>
		/// The cancel event is used to notify the collection object that the cancel action has been called so the item can be removed from the collection.
		/// </summary>
		public event CancelAddNewEventHandler CancelAddNew
		{
			add { cancelAddNewEvent += value; }
			remove { cancelAddNewEvent -= value; }
		}

		/// <summary>
		/// Fires when the cancel method is executed and the object is new
		/// </summary>
		public void OnCancelAddNew()
		{
			if (!this.SuppressEntityEvents)
			{
				CancelAddNewEventHandler handler = cancelAddNewEvent;
				if (handler != null)
				{
					handler(this, EventArgs.Empty);
				}
			}
		}

		#endregion
		
		#region IEditableObject Interface
		void IEditableObject.BeginEdit()
		{
			// A second BeginEdit in the same edit does nothing, so the first snapshot is the one
			// kept.
			if (!inTxn)
			{
				this.backupData = this.entityData.Clone() as CatalogoEntityData;
				inTxn = true;
			}
		}

		void IEditableObject.CancelEdit()
		{
			if (inTxn)
			{
				// Restores the snapshot from BeginEdit, EntityState included.
				this.entityData = this.backupData;
				this.backupData = null;
				inTxn = false;

				// A row that data binding added and then cancelled is taken out of its collection.
				if (this.bindingIsNew)
				{
					if (this.parentCollection != null)
					{
						this.parentCollection.Remove((Catalogo)this);
					}
				}
			}
		}

		void IEditableObject.EndEdit()
		{
			if (inTxn)
			{
				this.backupData = null;
			
				// A new binding row that has changes becomes Added, so a save will insert it.
				if (this.IsDirty)
				{
					if (this.bindingIsNew)
					{
						this.EntityState = EntityState.Added;
						this.bindingIsNew = false;
					}
					else 
					{
						if (this.EntityState == EntityState.Unchanged)
						{
							this.EntityState = EntityState.Changed;
						}
					}
				}
				// Cleared even when nothing changed, so a later cancel will not remove the row.
				this.bindingIsNew = false;
				inTxn = false;
			}
		}

		#endregion

		#region Parent Functions
		[Browsable(false), XmlIgnore]
		public override object ParentCollection 
		{
			get { return this.parentCollection; }
			// Anything that is not a TList<Catalogo> becomes null.
			set { this.parentCollection = value as TList<Catalogo>; }
		}	
		
		/// <summary>
		/// Fires the EntityChanged event on our parent collection.
		/// </summary>
		private void OnEntityChanged()
		{
			// Notifications are held back while an edit is open and while events are suppressed.
			if (!this.SuppressEntityEvents && !inTxn && this.parentCollection != null)
			{
				this.parentCollection.EntityChanged(this as Catalogo);
			}
		}
		#endregion
		
		#region ICloneable and ICloneableEx
		
		/// <summary>
		/// Makes a copy of this object.
		/// </summary>
		/// <remarks>
		/// The default copy implementation simply returns a Clone() of the object. You will want to override this 
		/// behavior to replicate the semantic meaning of Copy as it applies to your business rules. For example,
		/// you may not want to copy the primary key, or any collections, or you may want deep copy functionality.
		/// </remarks>
		/// <returns> Catalogo</returns>		
		protected virtual Catalogo Copy(IDictionary existingCopies)
		{
			// existingCopies maps each source to its copy; adding the same source twice throws.
			if (existingCopies == null) existingCopies = new Hashtable();
			Catalogo copy = new Catalogo();
			existingCopies.Add(this, copy);
			// Events are off during the copy so the setters raise nothing and the copied
			// EntityState is not changed.
			copy.SuppressEntityEvents = true;
					copy.Idcatalogo = this.Idcatalogo;
					copy.OriginalIdcatalogo = this.OriginalIdcatalogo;
					copy.Descripcion = this.Descripcion;
					copy.SufijoAa = this.SufijoAa;
					// Copied last because the setters above may have changed it.
					copy.EntityState = this.EntityState;
			copy.SuppressEntityEvents = false;
			return copy;
		}
		
		/// <summary>
		/// Create a deep copy of this object.
		/// </summary>
		/// <returns> Catalogo</returns>		
		public virtual Catalogo Copy()
		{
			return Copy(null);
		}
		
		/// <summary>
		/// Makes a deep copy of this object for all child 
		/// objects and the object itself.
		/// </summary>
		/// <remarks>
		/// The default copy implementation simply returns a Clone() of the object. You will want to override this 
		/// behavior to replicate the semantic meaning of Copy as it applies to your business rules. For example,
		/// you may not want to copy the primary key, or any collections, or you may want deep copy functionality.
		///
		/// Note: Due to the potential for orphaned records,
		/// this object should not carry the responsibility
		/// for inserting all of the objects it contains.
		/// </remarks>
		/// <returns> Catalogo</returns>
		public object Clone()
		{
			return Copy(null);
		}
		
		/// <summary>
		/// Makes a copy of this object.
		/// </summary>
		/// <returns> Catalogo</returns>
		public object Clone(System.Collections.IDictionary existingCopies)
		{
			return Copy(existingCopies);
		}

		///<summary>
		///Uses ICloneable or ICloneableEx interface to return a copy of an object
		///</summary>
		///<param name="x"></param>
		///<returns></returns>
		public static object MakeCopyOf(object x)
		{
			if (x == null) return null;
			if (x is System.ICloneable) return ((System.ICloneable)x).Clone();
			throw new NotSupportedException("Object Does Not Implement the ICloneable Interface.");
		}

		///<summary>
		///Uses ICloneable or ICloneableEx interface to return a copy of an object
		///</summary>
		///<param name="x"></param>
		///<param name="existingCopies"></param>
		///<returns></returns>
		public static object MakeCopyOf(object x, System.Collections.IDictionary existingCopies)
		{
			if (x == null) return null;
			// ICloneableEx is tried first so the copy map is passed on; plain ICloneable gets no
			// map.
			if (x is ICloneableEx) return ((ICloneableEx)x).Clone(existingCopies);
			if (x is ICloneable) return ((ICloneable)x).Clone();
			throw new NotSupportedException("Object Does Not Implement the ICloneable or IClonableEx Interface.");
		}

		/// <summary>
		/// Create a deep copy of this object.
		/// </summary>
		/// <returns> Catalogo</returns>	
		public virtual Catalogo DeepCopy()
		{
			return EntityHelper.Clone<Catalogo>(this as Catalogo);
		}
		
		#endregion
		
		#region Methods

		/// <summary>
		/// Cancels all current changes and reverts to the original values.
		/// </summary>
		public override void CancelChanges()
		{
			(this as IEditableObject).CancelEdit();
			
			this.entityData = null;
			
			if (this._originalData != null)
			{
				// Without an AcceptChanges snapshot, all fields go back to empty and the state
				// goes back to Added.
				this.entityData = this._originalData.Clone() as CatalogoEntityData;
			}
			else
			{
				this.entityData = new CatalogoEntityData();
			}
		}

		/// <summary>
		/// Accepts the current changes.
		/// </summary>
		public override void AcceptChanges()
		{
 			base.AcceptChanges();			
			this._originalData = null;
			// A clone is stored, so later edits do not change the snapshot.
			this._originalData = this.entityData.Clone() as CatalogoEntityData;
		}
		
		#region IsPropertyChanged methods
		
		/// <summary>
		/// Determines whether the specific property is in a changed state or not.
		/// </summary>
		/// <param name="column">A <see cref="CatalogoColumn"/> object.</param>
		/// <returns>true if the property has been changed; otherwise false.</returns>
		public bool IsPropertyChanged(CatalogoColumn column)
		{
			if (_originalData == null)
			{
				return true;
			}
			switch(column)
			{
				case CatalogoColumn.Idcatalogo:
					return this.entityData.Idcatalogo != this._originalData.Idcatalogo;
				case CatalogoColumn.Descripcion:
					return this.entityData.Descripcion != this._originalData.Descripcion;
				case CatalogoColumn.SufijoAa:
					return this.entityData.SufijoAa != this._originalData.SufijoAa;
				default:
					return false;
			}
		}

		/// <summary>
		/// Determines whether the specific property is in a changed state or not.
		/// </summary>
		/// <param name="columnName">A <see cref="CatalogoColumn"/> object.</param>
		/// <returns>true if the property has been changed; otherwise false.</returns>
		public override bool IsPropertyChanged(string columnName)
		{
			// Names are parsed as CatalogoColumn members.
			return IsPropertyChanged(EntityHelper.GetEnumValue<CatalogoColumn>(columnName));
		}
		
		/// <summary>
		/// Determines whether this instance has been changed from its original state.
		/// </summary>
		/// <returns><c>true</c> if this instance is dirty; otherwise, <c>false</c>.</returns>
		public bool HasDataChanged()
		{
			if (_originalData == null)
			{
				return true;
			}
			bool result = false;
			 result = result || this.entityData.Idcatalogo != this._originalData.Idcatalogo;
			 result = result || this.entityData.Descripcion != this._originalData.Descripcion;
			 result = result || this.entityData.SufijoAa != this._originalData.SufijoAa;
			return result;
		}

		#endregion

		/// <summary>
		/// Returns an ICatalogo object using the original values of this object.
		/// </summary>
		public Catalogo GetOriginalEntity()
		{
			if (this._originalData != null)
			{
				return CatalogoBase.CreateCatalogo(
					this._originalData.Idcatalogo
					, this._originalData.Descripcion
					, this._originalData.SufijoAa
					);
			}
			else
			{
				// Without a snapshot, the current values are returned as a copy.
				return (Catalogo)Clone();
			}
		}

        /// <summary>
        /// Determines whether this instance has the same value as the specified object.
        /// </summary>
        /// <param name="Object1">Catalogo object to compare to</param>
        /// <returns>true if this instance has the same value; otherwise, false</returns>
		public override bool Equals(object Object1)
		{
			// DBNull is tested so that database null values never compare equal.
			return (Object1 != null && Object1 != DBNull.Value  && Object1 is CatalogoBase && ValueEquals(this, (CatalogoBase) Object1));
		}

		public override int GetHashCode()
		{
			// Throws if Idcatalogo is null, although the other two fields may be null; the hash
			// changes when any field changes.
			return  this.Idcatalogo.GetHashCode()
				^ (Descripcion == null ? string.Empty : Descripcion.ToString()).GetHashCode()
				^ (SufijoAa == null ? string.Empty : SufijoAa.ToString()).GetHashCode();
		}
		
		/// <summary>
		/// Determines whether this instance has the same value as the specified CatalogoBase value.
		/// </summary>
		/// <param name="toObject">See <see cref="Catalogo"/> object.</param>
        /// <returns>true if this instance has the same value; otherwise, false</returns>		
		public virtual bool Equals(CatalogoBase toObject)
		{
			if (toObject == null) return false;
			return ValueEquals(this, toObject);
		}
		
		/// <summary>
		/// Returns true if each element in the Catalogo <see cref="Catalogo"/> object's properties 
		/// are equal to the other Catalogo object's.
		/// </summary>
		/// <remarks>
		/// This method does not perform nested deep comparisons.
		/// </remarks>
		/// <param name="Object1"> Catalogo object to compare</param>
		/// <param name="Object2"> Catalogo object to compare</param>
		/// <returns></returns>
        public static bool ValueEquals(CatalogoBase Object1, CatalogoBase Object2) 
		{
			if (Object1 == null && Object2 == null) return true;
			// Exactly one of the two is null.
			if (Object1 == null ^ Object2 == null) return false;

			bool result = true;
			
			if (Object1.Idcatalogo != Object2.Idcatalogo) result = false;
				
			if (Object1.Descripcion != null && Object2.Descripcion != null)
			{
				if (Object1.Descripcion != Object2.Descripcion) result = false;
			}
			else if (Object1.Descripcion == null ^ Object2.Descripcion == null)
			    result = false;
				
			if (Object1.SufijoAa != null && Object2.SufijoAa != null)
			{
				if (Object1.SufijoAa != Object2.SufijoAa) result = false;
			}
			else if (Object1.SufijoAa == null ^ Object2.SufijoAa == null)
			    result = false;
				
			return result;
        }
        
		[SoapIgnore, Browsable(false), XmlIgnore]
		public ISite Site
		{
			get { return _site; }
			set { _site = value; }
		}

		private ISite _site;
		
		[field: NonSerialized]
		public event EventHandler Disposed;
		
		public virtual void Dispose()
		{
			this.parentCollection = null;
			Dispose(true);
			GC.SuppressFinalize(this);
		}

		protected virtual void Dispose(bool disposing)
		{
			if (disposing)
			{
				EventHandler handler = this.Disposed;
				if (handler != null)
				{
					handler(this, EventArgs.Empty);
				}
			}
		}

		#region IEntityId<CatalogoKey> Members

		private CatalogoKey _entityId;

		/// <summary>
		/// Gets or sets the EntityId of this object.
		/// </summary>
		[XmlIgnore]
		public virtual CatalogoKey EntityId
		{
			get
			{
				if (_entityId == null)
					_entityId = new CatalogoKey(this);

				return _entityId;
			}
			set
			{
				if (value != null)
					value.Entity = this;

				_entityId = value;
			}
		}

		#endregion

		#region ICatalogo Members
		
		/// <summary>
		/// Gets or sets the current <see cref="EntityState"/> for the object.
		/// </summary>
		[BrowsableAttribute(false), XmlIgnore()]
		public override Privenex.ZaltanoAvisos.Entities.EntityState EntityState
		{
			get { return entityData.EntityState;}
			set
			{			  
			  	entityData.EntityState = value;

			}
		}
		
		/// <summary>
		/// Gets or sets the tracking key for this entity for the <see cref="EntityLocator"/>
		/// </summary>
		[XmlIgnore()]
		public override string EntityTrackingKey
		{
			get
			{
					if (this.entityTrackingKey == null)
					{
						// Built once and cached, for example "Catalogo|A1"; later id changes do
						// not update it, and a null id throws here.
						this.entityTrackingKey = new StringBuilder()
							   .Append("Catalogo")
							   .Append("|").Append(this.Idcatalogo.ToString())
							   .ToString();
				}

				return this.entityTrackingKey;
			}
			set
			{
				// Setting null is ignored, so the cached key cannot be cleared this way.
				if (value != null)
					this.entityTrackingKey = value;
			}
		}

		#endregion

		#region IComponent Members

		public override string ToString()
		{
			// Placeholder {3} is filled with Environment.NewLine.
			const string newLineSeparator = "{3}";

			return string.Format(CultureInfo.InvariantCulture, "{4}" + newLineSeparator + "- Idcatalogo: {0}" + newLineSeparator + "- Descripcion: {1}" + newLineSeparator + "- SufijoAa: {2}" + newLineSeparator + "{5}", Idcatalogo, Descripcion == null ? string.Empty : Descripcion.ToString(), SufijoAa == null ? string.Empty : SufijoAa.ToString(), Environment.NewLine, this.GetType(), Error.Length == 0 ? string.Empty : String.Format("- Error: {0}\n", Error));
		}

		#endregion

		#endregion
				
		#region Events Trigger
		/// <summary>
		/// Called when [column changing].
		/// </summary>
		/// <param name="column">The column.</param>
		public virtual void OnColumnChanging(CatalogoColumn column)
		{
			this.OnColumnChanging(column, null);
		}

		/// <summary>
		/// Called when [column changed].
		/// </summary>
		/// <param name="column">The column.</param>
		public virtual void OnColumnChanged(CatalogoColumn column)
		{
			this.OnColumnChanged(column, null);
		}
		
		/// <summary>
		/// Called when [column changing].
		/// </summary>
		/// <param name="column">The column.</param>
		/// <param name="value">The value.</param>
		public virtual void OnColumnChanging(CatalogoColumn column, object value)
		{
		  	// Tracking stops on a change unless the entity is Added or TrackChangedEntities is on.
		  	// This runs even when events are suppressed.
		  	if (this.IsEntityTracked && this.EntityState != Privenex.ZaltanoAvisos.Entities.EntityState.Added
				&& !EntityManager.TrackChangedEntities)
				EntityManager.StopTracking(this.entityTrackingKey);
			
			if (this.SuppressEntityEvents)
			{
				return;
			}
			CatalogoEventHandler handler = this.onColumnChanging;
			if (handler != null)
			{
				handler(this, new CatalogoEventArgs(column, value));
			}
		}
		
		/// <summary>
		/// Called when [column changed].
		/// </summary>
		/// <param name="column">The column.</param>
		/// <param name="value">The value.</param>
		public virtual void OnColumnChanged(CatalogoColumn column, object value)
		{
			if (this.SuppressEntityEvents)
			{
				return;
			}
			CatalogoEventHandler handler = this.onColumnChanged;
			if (handler != null)
			{
				handler(this, new CatalogoEventArgs(column, value));
			}
			// The parent collection hears of the change only after the column handlers have run.
			this.OnEntityChanged();
		}
		#endregion		

		#region EntityData Struct

        /// <remarks>
        /// This structure represents the lightweight data access state for the Catalogo object,
        /// which provides a substantial memory savings over an entire Entity object
        /// of entities. In addition this structure inherently supports XML
        /// and Web serialization, which is often not supported by default
        /// on many classes.
        /// </remarks>
		[Serializable, EditorBrowsable(EditorBrowsableState.Never)]		
		protected internal class CatalogoEntityData : ICloneable, ICloneableEx	
		{	
			public string Idcatalogo;
			public string OriginalIdcatalogo;
			public string Descripcion;
			public string SufijoAa;


			[XmlIgnore(), Browsable(false)]
			public EntityState EntityState
			{
				get { return currentEntityState;}
				set { currentEntityState = value;}
			}
			
			/// <summary>
			/// A new data object starts as Added.
			/// </summary>
			private EntityState currentEntityState = EntityState.Added;

			public object Clone()
			{
				CatalogoEntityData _tmp = new CatalogoEntityData();
			 
				_tmp.Idcatalogo = this.Idcatalogo;
				_tmp.OriginalIdcatalogo = this.OriginalIdcatalogo;
				_tmp.Descripcion = this.Descripcion;
				_tmp.SufijoAa = this.SufijoAa;
				_tmp.EntityState = this.EntityState;

				return _tmp;
			}

			public object Clone(System.Collections.IDictionary existingCopies)
			{
				// The map is never read, so this clone gives the same result as Clone().
				if (existingCopies == null) existingCopies = new Hashtable();

				CatalogoEntityData _tmp = new CatalogoEntityData();
			 
				_tmp.Idcatalogo = this.Idcatalogo;
				_tmp.OriginalIdcatalogo = this.OriginalIdcatalogo;
				_tmp.Descripcion = this.Descripcion;
				_tmp.SufijoAa = this.SufijoAa;
				_tmp.EntityState = this.EntityState;
				return _tmp;
			}
	   	} // end class
    
        #endregion
		
	}
}
