/*
 * Holds one Avisos row of six column values in a nested data object and adds change tracking,
 * data-binding edit transactions, copying and value comparison around it. Every column setter
 * follows the same steps: it skips equal values, raises PropertyChanging and ColumnChanging with
 * the old value, stores the new value, moves an Unchanged state to Changed, then raises
 * ColumnChanged and PropertyChanged, which also notifies the owning TList when no edit is open.
 * Three data snapshots share the work: entityData is the live row, backupData is taken by
 * BeginEdit and restored by CancelEdit, and _originalData is taken by AcceptChanges and read by
 * CancelChanges, IsPropertyChanged, HasDataChanged and GetOriginalEntity. Because EntityState is
 * stored inside the data object, replacing entityData also replaces the state.
 */
#pragma warning disable 1591

using System;

namespace Privenex.ZaltanoAvisos.Entities
{
	/// <summary>
	///		This class is the base class for any <see cref="Avisos"/> implementation.
	///		It exists to support the deserialization process of the <see cref="Avisos"/> 
	///		class for systems that require serialization support such as an 
	///		XmlWebService.
	/// </summary>
	[Serializable()]
	[CLSCompliant(true)]
	[System.ComponentModel.DataObject]
	// <summary>
	// This class is the base class for the <see cref="Avisos"/> class
	// That is an abstract class that contains the implementation of the Get, Set and ToString methods
	// and all the column specific event declaration.
	// </summary>
	public abstract class AvisosBase : EntityBase, Privenex.ZaltanoAvisos.Entities.IAvisos, IEntityId<AvisosKey>, IEntity, System.ICloneable, ICloneableEx, System.ComponentModel.IEditableObject, System.ComponentModel.IComponent, System.IDisposable, System.ComponentModel.INotifyPropertyChanged
	{
		#region AvisosEntityData class

		/// <summary>
		/// Plain value holder for one row plus its EntityState; the outer entity swaps whole
		/// instances of it to back up, restore and snapshot data, so every column must live here to
		/// be covered by those operations.
		/// </summary>
		[Serializable()]
		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
		protected internal class AvisosEntityData: System.ICloneable, ICloneableEx
		{


			#region Public Members

			/// <summary>
			/// Column values start at their defaults (Id 0, strings null), so a fresh entity
			/// compares equal to another fresh one in ValueEquals.
			/// </summary>
			public int Id = 0;
			public string Catalogo = null;
			public string Articulo = null;
			public string Ncm = null;
			public string Paisorigen = null;			
			#region IdAvisosTextos

			/// <summary>
			/// Nullable so a missing link to AvisosTextos is represented as null rather than 0.
			/// </summary>
			public System.Nullable<int> IdAvisosTextos = null;
	
			#endregion
			
			#region IdAvisosTextosSource	- Many To One
			/// <summary>
			/// Referenced AvisosTextos object for the many-to-one link; it is kept separately from
			/// the IdAvisosTextos key and nothing here keeps the two in step.
			/// </summary>
			private Privenex.ZaltanoAvisos.Entities.AvisosTextos _idAvisosTextosSource = null;
			
			/// <summary>
			/// Excluded from XML serialization, so only the IdAvisosTextos key travels in XML and
			/// the referenced object must be reloaded on the other side.
			/// </summary>
			[System.Xml.Serialization.XmlIgnore]
			[System.ComponentModel.Browsable(false)]
			public virtual Privenex.ZaltanoAvisos.Entities.AvisosTextos IdAvisosTextosSource
			{
				get { return _idAvisosTextosSource; }
				set { _idAvisosTextosSource = value; }
			}
			#endregion
			
			#region ICloneable Members
		
			/// <summary>
			/// Copies every column and the state, and copies the referenced AvisosTextos through
			/// the one-argument MakeCopyOf, so the copy holds its own AvisosTextos rather than the
			/// same instance.
			/// </summary>
			public object Clone()
			{
                AvisosBase.AvisosEntityData data = new AvisosBase.AvisosEntityData();
				
			    data.Id = Id;
			    data.Catalogo = Catalogo;
			    data.Articulo = Articulo;
			    data.Ncm = Ncm;
			    data.Paisorigen = Paisorigen;
			    data.IdAvisosTextos = IdAvisosTextos;
				
				// Cloning referenced objects (many to one)
				if (IdAvisosTextosSource != null)
					data.IdAvisosTextosSource = MakeCopyOf(IdAvisosTextosSource) as Privenex.ZaltanoAvisos.Entities.AvisosTextos;
				
				
				// State is copied last and explicitly because a new data object starts as Added;
				// without this a restored backup of an Unchanged row would come back as Added.
				data.EntityState = this.EntityState;
				return data;
			}
	
			/// <summary>
			/// Graph-aware variant: if the referenced AvisosTextos was already copied during the
			/// same walk, that copy is reused so shared or circular references keep pointing at one
			/// object.
			/// </summary>
			public object Clone(System.Collections.IDictionary existingCopies)
			{
				// A null dictionary is replaced with an empty Hashtable so callers may start a
				// walk with null.
				if(existingCopies == null)
					existingCopies = new System.Collections.Hashtable();
				
                AvisosBase.AvisosEntityData data = new AvisosBase.AvisosEntityData();
				
			    data.Id = Id;
			    data.Catalogo = Catalogo;
			    data.Articulo = Articulo;
			    data.Ncm = Ncm;
			    data.Paisorigen = Paisorigen;
			    data.IdAvisosTextos = IdAvisosTextos;
				
                // Cloning referenced objects (many to one)
				if (IdAvisosTextosSource != null && existingCopies.Contains(IdAvisosTextosSource)) 
					data.IdAvisosTextosSource = existingCopies[IdAvisosTextosSource] as Privenex.ZaltanoAvisos.Entities.AvisosTextos;
				else
					data.IdAvisosTextosSource = MakeCopyOf(IdAvisosTextosSource, existingCopies) as Privenex.ZaltanoAvisos.Entities.AvisosTextos;
				
				data.EntityState = this.EntityState;
				return data;
			}
		
			#endregion
			
			#region Change Tracking
			[System.ComponentModel.Browsable(false)]
			[System.Xml.Serialization.XmlIgnore]
			public EntityState EntityState
			{
				get { return currentEntityState; }
				set { currentEntityState = value; }
			}
            /// <summary>
            /// New data objects start as Added, so an entity created by a constructor or
            /// CreateAvisos stays Added even after its setters run, since setters only move
            /// Unchanged to Changed.
            /// </summary>
            private EntityState currentEntityState = EntityState.Added;			
			#endregion 


			#endregion

		}
		#endregion AvisosEntityData class
		
		#region Data Properties

		/// <summary>
		/// Live row read and written by every property; CancelEdit and CancelChanges replace this
		/// reference outright.
		/// </summary>
		private AvisosEntityData entityData = null;
		/// <summary>
		/// Stays null until AcceptChanges runs; while null, IsPropertyChanged and HasDataChanged
		/// report every column as changed.
		/// </summary>
		private AvisosEntityData _originalData;	// holds the original unmodified data
		/// <summary>
		/// Snapshot taken by BeginEdit and handed back by CancelEdit; null whenever no edit
		/// transaction is open.
		/// </summary>
		private AvisosEntityData backupData = null;
		/// <summary>
		/// True between BeginEdit and EndEdit or CancelEdit; it also stops OnEntityChanged from
		/// notifying the parent list during the edit.
		/// </summary>
		private bool inTxn = false;

		#region Constructors

		/// <summary>
		/// Creates a new <see cref="AvisosBase"/> instance.
		/// </summary>
		public AvisosBase()
		{
			// The data object must exist before any property is touched, because every getter and
			// setter reads entityData without a null check.
			this.entityData = new AvisosBase.AvisosEntityData();
			this.backupData = null;
		}

		/// <summary>
		/// Creates a new <see cref="AvisosBase"/> instance with the supplied values.
		/// </summary>
		public AvisosBase(System.String _catalogo, System.String _articulo, System.String _ncm, System.String _paisorigen, System.Int32? _idAvisosTextos)
		{
			this.entityData = new AvisosBase.AvisosEntityData();
			this.backupData = null;

			// Values go through the property setters, so change events fire and validation-related
			// notifications run even during construction; the state stays Added because it was
			// never Unchanged.
			this.Catalogo = _catalogo;
			this.Articulo = _articulo;
			this.Ncm = _ncm;
			this.Paisorigen = _paisorigen;
			this.IdAvisosTextos = _idAvisosTextos;
		}

		/// <summary>
		/// Creates a new <see cref="Avisos"/> instance with the supplied values.
		/// </summary>
		public static Avisos CreateAvisos(System.String _catalogo, System.String _articulo, System.String _ncm, System.String _paisorigen, System.Int32? _idAvisosTextos)
		{
			// Builds the concrete Avisos type rather than the abstract base; Id is not a
			// parameter, so it stays 0 until set.
			Avisos newAvisos = new Avisos();
			newAvisos.Catalogo = _catalogo;
			newAvisos.Articulo = _articulo;
			newAvisos.Ncm = _ncm;
			newAvisos.Paisorigen = _paisorigen;
			newAvisos.IdAvisosTextos = _idAvisosTextos;
			return newAvisos;
		}

		#endregion

		#region Id
		/// <summary>
		///		Gets or sets the Id property. 
		/// </summary>
		/// <value>This type is int.</value>
		[System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes)] 
		[System.ComponentModel.DataObjectField(true, true, false)]
		[System.ComponentModel.Description("")]
		[System.ComponentModel.ReadOnly(false)]
		public virtual System.Int32 Id
		{
			// Reads straight from the live data object, so the value follows any restore done by
			// CancelEdit or CancelChanges.
			get { return entityData.Id; }
			
			set
			{
				// Returning early on an equal value means no events fire and the state is not
				// touched, so setting a column to its current value never marks the row Changed.
				if (entityData.Id == value)
					return;

				
				OnPropertyChanging("Id");
				// ColumnChanging receives the old value while ColumnChanged below receives the new
				// one, so handlers can see both sides of the change.
				OnColumnChanging(AvisosColumn.Id, entityData.Id);
				entityData.Id = value;
				// Keeps the cached key in step with the column; reading EntityId creates the key
				// lazily, so this line may construct it.
				EntityId.Id = value;

				// Only Unchanged moves to Changed; Added, Deleted and Changed rows keep their
				// state, so a new row edited before saving is still inserted rather than updated.
				if (this.EntityState == Privenex.ZaltanoAvisos.Entities.EntityState.Unchanged)
					this.EntityState = Privenex.ZaltanoAvisos.Entities.EntityState.Changed;	
				
				OnColumnChanged(AvisosColumn.Id, entityData.Id);
				OnPropertyChanged("Id");
			}
		}
		#endregion

		#region Catalogo
		/// <summary>
		///		Gets or sets the Catalogo property. 
		/// </summary>
		/// <value>This type is string.</value>
		[System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes)] 
		[System.ComponentModel.DataObjectField(false, false, true, 20)]
		[System.ComponentModel.Description("")]
		public virtual System.String Catalogo
		{
			get { return entityData.Catalogo; }
			
			set
			{
				// String equality here compares contents, so assigning a different string instance
				// with the same text is treated as no change.
				if (entityData.Catalogo == value)
					return;
					
				OnPropertyChanging("Catalogo");
				OnColumnChanging(AvisosColumn.Catalogo, entityData.Catalogo);
				entityData.Catalogo = value;

				if (this.EntityState == Privenex.ZaltanoAvisos.Entities.EntityState.Unchanged)
					this.EntityState = Privenex.ZaltanoAvisos.Entities.EntityState.Changed;	
				
				// Raised after the state update so handlers observe the row already marked
				// Changed.
				OnColumnChanged(AvisosColumn.Catalogo, entityData.Catalogo);
				OnPropertyChanged("Catalogo");
			}
		}
		#endregion

		#region Articulo
		/// <summary>
		///		Gets or sets the Articulo property. 
		/// </summary>
		/// <value>This type is string.</value>
		[System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes)] 
		[System.ComponentModel.DataObjectField(false, false, true, 80)]
		[System.ComponentModel.Description("")]
		public virtual System.String Articulo
		{
			get { return entityData.Articulo; }
			
			set
			{
				// Same early return as the other columns: an equal value leaves events and state
				// untouched.
				if (entityData.Articulo == value)
					return;
					
				OnPropertyChanging("Articulo");
				OnColumnChanging(AvisosColumn.Articulo, entityData.Articulo);
				entityData.Articulo = value;

				if (this.EntityState == Privenex.ZaltanoAvisos.Entities.EntityState.Unchanged)
					this.EntityState = Privenex.ZaltanoAvisos.Entities.EntityState.Changed;	
				
				OnColumnChanged(AvisosColumn.Articulo, entityData.Articulo);
				OnPropertyChanged("Articulo");
			}
		}
		#endregion

		#region Ncm
		/// <summary>
		///		Gets or sets the Ncm property. 
		/// </summary>
		/// <value>This type is string.</value>
		[System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes)] 
		[System.ComponentModel.DataObjectField(false, false, true, 15)]
		[System.ComponentModel.Description("")]
		public virtual System.String Ncm
		{
			get { return entityData.Ncm; }
			
			set
			{
				// Same early return as the other columns: an equal value leaves events and state
				// untouched.
				if (entityData.Ncm == value)
					return;
					
				OnPropertyChanging("Ncm");
				OnColumnChanging(AvisosColumn.Ncm, entityData.Ncm);
				entityData.Ncm = value;

				if (this.EntityState == Privenex.ZaltanoAvisos.Entities.EntityState.Unchanged)
					this.EntityState = Privenex.ZaltanoAvisos.Entities.EntityState.Changed;	
				
				OnColumnChanged(AvisosColumn.Ncm, entityData.Ncm);
				OnPropertyChanged("Ncm");
			}
		}
		#endregion

		#region Paisorigen
		/// <summary>
		///		Gets or sets the Paisorigen property. 
		/// </summary>
		/// <value>This type is string.</value>
		[System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes)] 
		[System.ComponentModel.DataObjectField(false, false, true, 5)]
		[System.ComponentModel.Description("")]
		public virtual System.String Paisorigen
		{
			get { return entityData.Paisorigen; }
			
			set
			{
				// Same early return as the other columns: an equal value leaves events and state
				// untouched.
				if (entityData.Paisorigen == value)
					return;
					
				OnPropertyChanging("Paisorigen");
				OnColumnChanging(AvisosColumn.Paisorigen, entityData.Paisorigen);
				entityData.Paisorigen = value;

				if (this.EntityState == Privenex.ZaltanoAvisos.Entities.EntityState.Unchanged)
					this.EntityState = Privenex.ZaltanoAvisos.Entities.EntityState.Changed;	
				
				OnColumnChanged(AvisosColumn.Paisorigen, entityData.Paisorigen);
				OnPropertyChanged("Paisorigen");
			}
		}
		#endregion

		#region IdAvisosTextos
		/// <summary>
		///		Gets or sets the IdAvisosTextos property. 
		/// </summary>
		/// <value>This type is int.</value>
		[System.ComponentModel.Description("")] 
		[System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes)] 
		[System.ComponentModel.DataObjectField(false, false, true)]
		public virtual System.Int32? IdAvisosTextos
		{
			get { return entityData.IdAvisosTextos; }
			
			set
			{
				// Nullable comparison treats null and null as equal and null against any number as
				// different, so clearing an already null link is a no-op.
				if (entityData.IdAvisosTextos == value)
					return;
					
				OnPropertyChanging("IdAvisosTextos");
				OnColumnChanging(AvisosColumn.IdAvisosTextos, entityData.IdAvisosTextos);
				entityData.IdAvisosTextos = value;

				if (this.EntityState == Privenex.ZaltanoAvisos.Entities.EntityState.Unchanged)
					this.EntityState = Privenex.ZaltanoAvisos.Entities.EntityState.Changed;	
				
				OnColumnChanged(AvisosColumn.IdAvisosTextos, entityData.IdAvisosTextos);
				OnPropertyChanged("IdAvisosTextos");
			}
		}
		#endregion
		
		#region IdAvisosTextosSource	- Many To One
		/// <summary>
		/// Unlike the column properties, this setter raises no events and does not change
		/// EntityState, and it does not update IdAvisosTextos.
		/// </summary>
		[System.Xml.Serialization.XmlIgnore]
		[System.ComponentModel.Bindable(System.ComponentModel.BindableSupport.Yes)] 
		[System.ComponentModel.Browsable(false)]
		public virtual Privenex.ZaltanoAvisos.Entities.AvisosTextos IdAvisosTextosSource
		{
			get { return entityData.IdAvisosTextosSource; }
			set { entityData.IdAvisosTextosSource = value; }
		}

		#endregion

		#endregion
		
		#region Source Foreign Key Property Methods

		#endregion
	
		#region Validation Methods

		/// <summary>
		/// Adds the validation rules for this object.
		/// </summary>
		/// <remarks>
		/// The validation rules can be accessed via the ValidationRules.Rules property.
		/// Validation Rules can be added or removed, and custom Rules can be defined.
		/// By default, the following rules exists:
		///     - MaxLength Rule:   By default there is a MaximumLengthValidationRule for each string field that has
		///                         a maximum length.
		/// 
		/// Example code:
		/// <code>
		///		// Add a custom ValidationRule
		///		ValidationRules.AddRule(
		///			new ValidationRuleHandler(MyValidationRule), new ValidationRuleArgs("Name", MyCustomValidationErrorMessage);
		/// </code>
		/// Example MyValidationRule:
		/// 	public bool MyValidationRule(object target, ValidationRuleArgs e)
		/// 	{
		/// 		Avisos _target = (Avisos) target;
		///			if ( ... )
		///			{
		///				e.Result = false;
		///				return false;
		///			}
		///			
		///			e.Result = true;
		///			return true;
		/// 	}
		/// </remarks>
		protected override void AddValidationRules()
		{
			// Each rule checks one string column against the same length declared in its
			// DataObjectField attribute: 20, 80, 15 and 5 characters.
			ValidationRules.AddRule(Privenex.ZaltanoAvisos.Entities.Validation.CommonRules.StringMaxLength, new Privenex.ZaltanoAvisos.Entities.Validation.CommonRules.MaxLengthRuleArgs("Catalogo", "Catalogo", 20));
			ValidationRules.AddRule(Privenex.ZaltanoAvisos.Entities.Validation.CommonRules.StringMaxLength, new Privenex.ZaltanoAvisos.Entities.Validation.CommonRules.MaxLengthRuleArgs("Articulo", "Articulo", 80));
			ValidationRules.AddRule(Privenex.ZaltanoAvisos.Entities.Validation.CommonRules.StringMaxLength, new Privenex.ZaltanoAvisos.Entities.Validation.CommonRules.MaxLengthRuleArgs("Ncm", "Ncm", 15));
			ValidationRules.AddRule(Privenex.ZaltanoAvisos.Entities.Validation.CommonRules.StringMaxLength, new Privenex.ZaltanoAvisos.Entities.Validation.CommonRules.MaxLengthRuleArgs("Paisorigen", "Paisorigen", 5));
		}
		#endregion
	
		#region Table properties and attributes.

		[System.ComponentModel.Browsable(false)]
		[System.Xml.Serialization.XmlIgnore]
		public override string TableName
		{
			// Table name used by the shared entity infrastructure in the base class.
			get { return "Avisos"; }
		}

		[System.ComponentModel.Browsable(false)]
		[System.Xml.Serialization.XmlIgnore]
		public override string[] TableColumns 
		{
			get 
			{
				// A new array is built on each read, so callers may modify the result without
				// affecting other callers; index order is id, catalogo, articulo, ncm, paisorigen,
				// idAvisosTextos.
				string[] columns = new string[6];
				columns[0] = "id";
				columns[1] = "catalogo";
				columns[2] = "articulo";
				columns[3] = "ncm";
				columns[4] = "paisorigen";
				columns[5] = "idAvisosTextos";
				return columns;
			}
		}
		
		#endregion

		#region Events
		public delegate void CancelAddNewEventHandler(
			object sender, System.EventArgs e);
		
		/// <summary>
		/// Event fields are marked NonSerialized so subscribers are not dragged into a serialized
		/// entity.
		/// </summary>
		[field: System.NonSerialized]
		public event AvisosBase.CancelAddNewEventHandler CancelAddNew;
		
		[field: System.NonSerialized]
		public event AvisosEventHandler ColumnChanging;
		[field: System.NonSerialized]
		public event AvisosEventHandler ColumnChanged;

		#endregion
		
		#region Event Delegation Methods
		
		/// <summary>
		/// Raises CancelAddNew unless entity events are suppressed; the handler is read into a
		/// local first so a concurrent unsubscribe cannot null it between the check and the call.
		/// </summary>
		public void OnCancelAddNew()
		{
			if (!this.SuppressEntityEvents)
			{
				AvisosBase.CancelAddNewEventHandler handler = CancelAddNew;
				if (handler != null)
				{
					handler(this, System.EventArgs.Empty);
				}
			}
		}
		#endregion
	
		#region Casting helper methods to support strong types/interfaces
		/// <summary>
		///  Begins an edit on an object.
		/// </summary>
		void System.ComponentModel.IEditableObject.BeginEdit()
		{
			// Only the first BeginEdit takes a snapshot; nested calls are ignored so the backup
			// always reflects the state before the outermost edit.
			if (!inTxn)
			{
				backupData = this.entityData.Clone() as AvisosBase.AvisosEntityData;
				inTxn = true;
			}
		}
		
		/// <summary>
		/// Discards changes since the last BeginEdit call.
		/// </summary>
		void System.ComponentModel.IEditableObject.CancelEdit()
		{
			if (inTxn)
			{
				// The backup object itself becomes the live data, which is safe because backupData
				// is cleared at once and nothing else holds it; the restored object carries its
				// own EntityState as well.
				entityData = backupData;
				backupData = null;
				inTxn = false;
				// A row that was added through data binding and then cancelled is taken out of its
				// parent list, matching the behaviour of ADO.NET rows.
				if (this.bindingIsNew)
				{
					// its supposed to be removed from the list if its cancelled (ADO.NET does this)
					if (parentCollection != null)
						parentCollection.Remove(this as Privenex.ZaltanoAvisos.Entities.Avisos);
				}
			}
		}

		/// <summary>
		/// Pushes changes since the last BeginEdit or IBindingList.AddNew call into the underlying object. 
		/// </summary>
		void System.ComponentModel.IEditableObject.EndEdit()
		{
			if (inTxn)
			{
				// The backup is dropped without being restored, which commits the edits made
				// during the transaction.
				backupData = null;
				
				if (IsDirty)
				{
					// A binding-created row that was edited becomes Added; an existing row goes
					// from Unchanged to Changed, while other states are kept.
					if (this.bindingIsNew)
					{
						this.EntityState = Privenex.ZaltanoAvisos.Entities.EntityState.Added;
						this.bindingIsNew = false;
					}
					else
					{
						if (this.EntityState == Privenex.ZaltanoAvisos.Entities.EntityState.Unchanged)
							this.EntityState = Privenex.ZaltanoAvisos.Entities.EntityState.Changed;
					}
				}
				
				// Cleared even when nothing was dirty, so a later edit is not treated as a new
				// binding row.
				this.bindingIsNew = false;
				inTxn = false;
			}
		}

		#endregion

		#region Parent Property

		[System.ComponentModel.Browsable(false)]
		[System.Xml.Serialization.XmlIgnore]
		public override object ParentCollection
		{
			// Returns the stored TList, which is null if nothing, or something other than a TList
			// of Avisos, was assigned.
			get {return parentCollection;}
			set
			{
		        // The as cast turns any value that is not a TList of Avisos into null instead of
		        // throwing.
		        parentCollection = value as TList<Avisos>;
			}
		}

		/// <summary>
		/// Not serialized, so a deserialized entity has no parent list until one is assigned again.
		/// </summary>
		[System.NonSerialized]
		private TList<Avisos> parentCollection;
		/// <summary>
		/// Cached key returned by EntityTrackingKey; it is null until that property is first read
		/// or set.
		/// </summary>
		private string entityTrackingKey;
		
		#endregion

		#region Entity Events
		
		/// <summary>
		/// Tells the parent list about a change, but only outside an edit transaction, so bound
		/// lists see one change when the edit ends rather than one per column.
		/// </summary>
		private void OnEntityChanged()
		{
		    if (SuppressEntityEvents)
				return;
				
			if (!inTxn)
			{
				TList<Avisos> parent = parentCollection;
				if (parent != null)
					parent.EntityChanged(this as Privenex.ZaltanoAvisos.Entities.Avisos);
			}
		}
		
		#endregion
		
		#region Copy Methods
		
		/// <summary>
		/// Creates a new Avisos and copies all columns, the state and the referenced AvisosTextos,
		/// reusing copies recorded in existingCopies.
		/// </summary>
		protected virtual Privenex.ZaltanoAvisos.Entities.Avisos Copy(System.Collections.IDictionary existingCopies)
		{
			if(existingCopies == null)
				existingCopies = new System.Collections.Hashtable();
				
			Privenex.ZaltanoAvisos.Entities.Avisos copy = new Privenex.ZaltanoAvisos.Entities.Avisos();
			// Registered before copying the reference, so a path through AvisosTextos that leads
			// back to this entity resolves to the new copy instead of recursing; Add raises an
			// error if this entity is already a key.
			existingCopies.Add(this, copy);

			//PUBLIC MEMBERS
			copy.SuppressEntityEvents = true;
			// Events are suppressed while the fields are copied, so the copy raises no change
			// notifications and informs no parent list.
			copy.Id = this.Id;
			copy.Catalogo = this.Catalogo;
			copy.Articulo = this.Articulo;
			copy.Ncm = this.Ncm;
			copy.Paisorigen = this.Paisorigen;
			copy.IdAvisosTextos = this.IdAvisosTextos;			
			// Cloning referenced objects (many to one)
			if (IdAvisosTextosSource != null && existingCopies.Contains(IdAvisosTextosSource))
				copy.IdAvisosTextosSource = 
					existingCopies[IdAvisosTextosSource] as Privenex.ZaltanoAvisos.Entities.AvisosTextos;
			else
				copy.IdAvisosTextosSource = MakeCopyOf(this.IdAvisosTextosSource, existingCopies) as Privenex.ZaltanoAvisos.Entities.AvisosTextos;
			// The state is copied after the column setters so the copy ends with the source's
			// state rather than the Added state of a new entity.
			copy.EntityState = this.EntityState;
			copy.SuppressEntityEvents = false;
			return copy;
		}
		
		/// <summary>
		/// Creates a shallow copy of this instance.
		/// </summary>
		public virtual Privenex.ZaltanoAvisos.Entities.Avisos Copy()
		{
			// Starts a fresh copy walk with no shared copies.
			return this.Copy(null);
		}
		
		public object Clone()
		{
			// Same result as Copy(), returned as object for ICloneable callers.
			return this.Copy(null);
		}
	
		/// <summary>
		/// Used by Clone Methods, this allows the restoration of circular references 
		/// </summary>
		public object Clone(System.Collections.IDictionary existingCopies)
		{
			// Lets a copy of a larger graph pass in the dictionary of already copied objects, so
			// this entity and its reference are copied only once.
			return this.Copy(existingCopies);
		}
    	
		/// <summary>
		/// Handles copying of ICloneable objects for ICloneableEx-supported copy methods.
		/// Uses existing copies if an ICloneable object has previously been copied
		/// to other parts of the object graph.
		/// </summary>
		public static object MakeCopyOf(object x)
		{
			// Null passes through as null so optional references copy without checks in the
			// caller.
			if (x == null)
				return null;
			if (x is System.ICloneable)
				return ((System.ICloneable)x).Clone();
			// Anything that cannot clone itself stops the copy instead of silently sharing the
			// instance.
			throw new System.NotSupportedException("Object Does Not Implement the ICloneable Interface.");
		}
    	
		/// <summary>
		/// Handles copying of ICloneable objects for ICloneableEx-supported copy methods.
		/// Uses existing copies if an ICloneable object has previously been copied
		/// to other parts of the object graph.
		/// </summary>
		public static object MakeCopyOf(object x, System.Collections.IDictionary existingCopies)
		{
			if (x == null)
				return null;
			// ICloneableEx is tried before ICloneable so objects that support it receive the
			// shared dictionary and reuse existing copies; plain ICloneable objects get an
			// independent clone.
			if (x is Privenex.ZaltanoAvisos.Entities.ICloneableEx)
				return ((ICloneableEx)x).Clone(existingCopies);
			if (x is System.ICloneable)
				return ((System.ICloneable)x).Clone();
			throw new System.NotSupportedException("Object Does Not Implement the ICloneable or IClonableEx Interface.");
		}
	
		/// <summary>
		/// Returns a deep copy of the Entity.
		/// </summary>
		/// <remarks>
		/// A deep copy fills the Source-properties too.
		/// </remarks>
		public virtual Privenex.ZaltanoAvisos.Entities.Avisos DeepCopy()
		{
			// Delegates to EntityHelper.Clone for the concrete Avisos type.
			return EntityHelper.Clone<Avisos>(this as Privenex.ZaltanoAvisos.Entities.Avisos);
		}
    	
		#endregion



		#region Reset Methods

		/// <summary>
		/// Resets the object to it's original state; as before the last save posting.
		/// </summary>
		public override void CancelChanges()
		{
			((System.ComponentModel.IEditableObject) this).CancelEdit();
			// The edit transaction is cancelled first so a pending backup cannot later overwrite
			// the data restored here.
			this.entityData = null;
			// The snapshot is cloned rather than assigned, so _originalData stays intact for later
			// calls; without a snapshot the row becomes a fresh data object with Id 0, null
			// columns and state Added.
			if (_originalData != null)
				this.entityData = _originalData.Clone() as AvisosBase.AvisosEntityData;
			else
	            this.entityData = new AvisosBase.AvisosEntityData();
		}
		
		#endregion
		
		#region AcceptChanges

		/// <summary>
		/// Refreshes the Entity setting the original data to the current data.
		/// </summary>
		public override void AcceptChanges()
		{
			// The base class runs first, then the snapshot is taken, so the snapshot holds
			// whatever state the base leaves behind.
			base.AcceptChanges();
			_originalData = null;
			// A clone is stored so later edits to the live data never alter the snapshot.
			_originalData = this.entityData.Clone() as AvisosBase.AvisosEntityData;
		}

		
		#endregion

		#region Data Changed Methods
		
		public bool IsPropertyChanged( AvisosColumn column )
		{
			// Without a snapshot every column counts as changed, including unknown enum values.
			if (_originalData == null)
			{
				return true;
			}
           // With a snapshot, each column compares current to original by value; for example
           // Catalogo "A1" against original "A1" gives false, and IdAvisosTextos 5 against
           // original null gives true.
           switch (column) 
		   {
				case AvisosColumn.Id:
					return (entityData.Id != _originalData.Id);
				case AvisosColumn.Catalogo:
					return (entityData.Catalogo != _originalData.Catalogo);
				case AvisosColumn.Articulo:
					return (entityData.Articulo != _originalData.Articulo);
				case AvisosColumn.Ncm:
					return (entityData.Ncm != _originalData.Ncm);
				case AvisosColumn.Paisorigen:
					return (entityData.Paisorigen != _originalData.Paisorigen);
				case AvisosColumn.IdAvisosTextos:
					return entityData.IdAvisosTextos != _originalData.IdAvisosTextos;
				default:
					// Enum values not listed here report no change once a snapshot exists.
					return false;
			}
		}

		public override bool IsPropertyChanged(string columnName)
		{
			// The column name is turned into an AvisosColumn value by EntityHelper before the enum
			// overload runs.
			return IsPropertyChanged(EntityHelper.GetEnumValue<AvisosColumn>(columnName));
		}
		
		/// <summary>
		/// Determines if the Entity has been modified by checking the current data
		/// to the original data.
		/// </summary>
		public bool HasDataChanged()
		{
			// With no AcceptChanges snapshot the entity is always treated as changed.
			if (_originalData == null)
			{
				return true;
			}
			bool propertiesHaveChanged = false;
					
			// Each line is short-circuited by the running result, so comparisons stop once one
			// column differs.
			propertiesHaveChanged = propertiesHaveChanged || (this.entityData.Id != _originalData.Id);
			propertiesHaveChanged = propertiesHaveChanged || (this.entityData.Catalogo != _originalData.Catalogo);
			propertiesHaveChanged = propertiesHaveChanged || (this.entityData.Articulo != _originalData.Articulo);
			propertiesHaveChanged = propertiesHaveChanged || (this.entityData.Ncm != _originalData.Ncm);
			propertiesHaveChanged = propertiesHaveChanged || (this.entityData.Paisorigen != _originalData.Paisorigen);
			propertiesHaveChanged = propertiesHaveChanged || (this.entityData.IdAvisosTextos != _originalData.IdAvisosTextos);
			return propertiesHaveChanged;
		}
		#endregion

		#region GetOriginalEntity
		
		/// <summary>
		/// Return a non-modified Avisos instance populated with the original data.
		/// </summary>
		/// <returns>
		/// The original data is the data from the last saving of the instance.
		/// </returns>
        public Avisos GetOriginalEntity()
		{
			// Without a snapshot the current entity is copied instead, state and reference
			// included.
			if (this._originalData == null)
				return (Avisos) this.Clone();
			
			// Only the five non-key columns are passed, so the returned entity has Id 0, state
			// Added and no AvisosTextos reference.
			return CreateAvisos(_originalData.Catalogo, _originalData.Articulo, _originalData.Ncm, _originalData.Paisorigen, _originalData.IdAvisosTextos);
        }
		

		#endregion	
		
		#region Comparision Methods

		/// <summary>
		/// DBNull is rejected explicitly so comparing against a database null is false rather than
		/// a cast problem; any AvisosBase subtype is compared by column values.
		/// </summary>
		public override bool Equals(object Object1)
		{
			return Object1 != null
				   && Object1 != System.DBNull.Value
				   && Object1 is AvisosBase
				   && ValueEquals(this as Privenex.ZaltanoAvisos.Entities.AvisosBase, Object1 as AvisosBase);
		}

		public override int GetHashCode()
		{
			// Hash of all six columns combined by XOR, with null mapped to the empty string's
			// hash; equal values in two string columns cancel, so Ncm "X" with Paisorigen "X"
			// contributes nothing, and the result changes whenever a column changes.
			return Id.GetHashCode() 
				^ (Catalogo == null ? string.Empty : Catalogo.ToString()).GetHashCode() 
				^ (Articulo == null ? string.Empty : Articulo.ToString()).GetHashCode() 
				^ (Ncm == null ? string.Empty : Ncm.ToString()).GetHashCode() 
				^ (Paisorigen == null ? string.Empty : Paisorigen.ToString()).GetHashCode() 
				^ (!IdAvisosTextos.HasValue ? string.Empty : IdAvisosTextos.ToString()).GetHashCode();
		}

		/// <summary>
		/// Strongly typed overload; null is unequal, otherwise column values decide.
		/// </summary>
		public virtual bool Equals(AvisosBase toObject)
		{
            if (toObject == null)
            {
                return false;
            }
			return  ValueEquals(this as Privenex.ZaltanoAvisos.Entities.AvisosBase, toObject as AvisosBase);
		}

		/// <summary>
		/// Compares the six column values only; EntityState and the referenced AvisosTextos object
		/// are ignored, so a Changed row and an Unchanged row with the same values are equal.
		/// </summary>
		public static bool ValueEquals(AvisosBase Object1, AvisosBase Object2)
		{
			if ((Object1 == null) && (Object2 == null))
			{
				return true;
			}
			
			// Exactly one null argument means the two cannot be equal.
			if (((Object1 == null) && (Object2 != null))
				|| ((Object1 != null) && (Object2 == null)))
			{
				return false;
			}
			
			// The flag starts true and each column block can only clear it, so every column is
			// checked even after a difference is found.
			bool bEquals = true;
			
			{ // Id
				if (Object1.Id != Object2.Id)
				{
					bEquals = false;
				}
			}
			
			{ // Catalogo
				// Both non-null compares contents; exactly one null is unequal; both null counts
				// as equal.
				if ((Object1.Catalogo != null) && (Object2.Catalogo != null))
				{
					if (Object1.Catalogo != Object2.Catalogo)
					{
						bEquals = false;
					}	
				}
				else if ((Object1.Catalogo == null) != (Object2.Catalogo == null))
				{
					bEquals = false;
				}
			}
			
			{ // Articulo
				if ((Object1.Articulo != null) && (Object2.Articulo != null))
				{
					if (Object1.Articulo != Object2.Articulo)
					{
						bEquals = false;
					}	
				}
				else if ((Object1.Articulo == null) != (Object2.Articulo == null))
				{
					bEquals = false;
				}
			}
			
			{ // Ncm
				if ((Object1.Ncm != null) && (Object2.Ncm != null))
				{
					if (Object1.Ncm != Object2.Ncm)
					{
						bEquals = false;
					}	
				}
				else if ((Object1.Ncm == null) != (Object2.Ncm == null))
				{
					bEquals = false;
				}
			}
			
			{ // Paisorigen
				if ((Object1.Paisorigen != null) && (Object2.Paisorigen != null))
				{
					if (Object1.Paisorigen != Object2.Paisorigen)
					{
						bEquals = false;
					}	
				}
				else if ((Object1.Paisorigen == null) != (Object2.Paisorigen == null))
				{
					bEquals = false;
				}
			}
			
			{ // IdAvisosTextos
				// Both with a value compares the numbers; exactly one with a value is unequal;
				// both empty counts as equal.
				if (Object1.IdAvisosTextos.HasValue && Object2.IdAvisosTextos.HasValue)
				{
					if (Object1.IdAvisosTextos != Object2.IdAvisosTextos)
					{
						bEquals = false;
					}	
				}
				else if (Object1.IdAvisosTextos.HasValue != Object2.IdAvisosTextos.HasValue)
				{
					bEquals = false;
				}
			}
			
			return bEquals;
		}

		#endregion

		#region Misc Methods

		#region Implementation of ISite

		/// <summary>
		/// Backing store for the IComponent Site; it is not used elsewhere in the entity.
		/// </summary>
		private System.ComponentModel.ISite _site;
		
		[System.Xml.Serialization.XmlIgnore]
		[System.Xml.Serialization.SoapIgnore]
		[System.ComponentModel.Browsable(false)]
		public System.ComponentModel.ISite Site
		{
			get 
			{
				return _site;
			}
			set
			{
				_site = value;
			}
		}

		#endregion

		#region Implementation of IComponent
		
		[field: System.NonSerialized]
		public event System.EventHandler Disposed;

		/// <summary>
		/// The parent reference is cleared first so a disposed entity no longer reports changes to
		/// its list.
		/// </summary>
		public virtual void Dispose()
		{
		    parentCollection = null;
		
			// Suppressing finalization after Dispose(true) matches the standard dispose pattern;
			// no finalizer is declared here.
			Dispose(true);
			System.GC.SuppressFinalize(this);
		}

		protected virtual void Dispose(bool disposing)
		{
			// Disposed is raised only on an explicit dispose, never when called with false.
			if (disposing)
			{
				System.EventHandler handler = Disposed;
				if (handler != null)
				{
					handler(this, EventArgs.Empty);
				}
			}
		}

		#endregion

#region IEntityId Members

		private AvisosKey _entityId;

		[System.Xml.Serialization.XmlIgnore]
        public virtual AvisosKey EntityId
        {
            get
			{
			    // Created on first read and bound to this entity; the Id setter reads this
			    // property, so the key exists from the first Id change onward.
			    if (_entityId == null)
			        _entityId = new AvisosKey(this);
			
			    return _entityId;
			}
            set
			{
				// A supplied key is rebound to this entity before being stored; null clears the
				// cache and the next read rebuilds the key.
				if (value != null)
					value.Entity = this;
					
				_entityId = value;
			}
        }
#endregion

#region EntityState

		[System.Xml.Serialization.XmlIgnore]
		[System.ComponentModel.Browsable(false)]
		public override Privenex.ZaltanoAvisos.Entities.EntityState EntityState
		{
			// The state lives in the data object, so restoring or snapshotting entityData carries
			// the state along with the columns.
			get {return entityData.EntityState;}
			set {entityData.EntityState = value;}
		}

		#endregion
		

		#region EntityTrackingKey
		
		[System.Xml.Serialization.XmlIgnore]
        public override string EntityTrackingKey 
		{
            get
            {
                // Built once and cached, for example Id 42 gives "Avisos|42"; a later Id change
                // does not rebuild it unless a new key is set.
                if(entityTrackingKey == null)
                    entityTrackingKey = new System.Text.StringBuilder("Avisos")
                    .Append("|").Append( this.Id.ToString()).ToString();
                    
                return entityTrackingKey;
            }
            set
            {
                // A null assignment is ignored, so the cached key can be replaced but never
                // cleared through the setter.
                if(value != null)
                    this.entityTrackingKey = value;
            }
		}
		#endregion
		
		#region ToString Method
		public override string ToString()
		{
			// Index 7 is the runtime type, 6 is the newline between fields and 8 adds an Error
			// line only when Error is non-empty; null columns print as empty text, so a fresh
			// entity prints "- Catalogo: " with nothing after it.
			return string.Format(System.Globalization.CultureInfo.InvariantCulture,
				"{7}{6}- Id: {0}{6}- Catalogo: {1}{6}- Articulo: {2}{6}- Ncm: {3}{6}- Paisorigen: {4}{6}- IdAvisosTextos: {5}{6}{8}",
				this.Id,
				(Catalogo == null) ? string.Empty : Catalogo.ToString(),
				(Articulo == null) ? string.Empty : Articulo.ToString(),
				(Ncm == null) ? string.Empty : Ncm.ToString(),
				(Paisorigen == null) ? string.Empty : Paisorigen.ToString(),
				(IdAvisosTextos == null) ? string.Empty : IdAvisosTextos.ToString(),
				System.Environment.NewLine,
				this.GetType(),
				(Error.Length == 0) ? string.Empty : string.Format("- Error: {0}\n", Error));
        }
		#endregion
		
		#region StringToObject Converters
		
		
		#endregion

		#region Column Changing/Changed

		public virtual void OnColumnChanging(AvisosColumn column)
		{
			// Convenience overload for callers without a value; handlers receive null.
			OnColumnChanging(column, null);
		}
		
		public virtual void OnColumnChanged(AvisosColumn column)
		{
			OnColumnChanged(column, null);
		}
		
		public virtual void OnColumnChanging(AvisosColumn column, object value)
		{
			// A tracked row that is not Added is dropped from the entity manager when the manager
			// is not set to keep changed entities; this happens even if events are suppressed.
			if (this.IsEntityTracked 
			    && this.EntityState != Privenex.ZaltanoAvisos.Entities.EntityState.Added 
			    && !EntityManager.TrackChangedEntities)
			{
			    EntityManager.StopTracking(entityTrackingKey);
			}
			
			// Handlers run only when entity events are not suppressed, which is why Copy can fill
			// a new entity silently.
			if (!SuppressEntityEvents)
			{
				AvisosEventHandler handler = ColumnChanging;
				if (handler != null)
				{
					handler(this, new AvisosEventArgs(column, value));
				}

			}
		}

		public virtual void OnColumnChanged(AvisosColumn column, object value)
		{
			// Both the event and the parent-list notification are skipped while events are
			// suppressed.
			if (!SuppressEntityEvents)
			{				
				AvisosEventHandler handler = ColumnChanged;
				if (handler != null)
				{
					handler(this, new AvisosEventArgs(column, value));
				}
				
				// Runs after the handlers so the parent list is told about the change only once
				// every ColumnChanged subscriber has seen it.
				OnEntityChanged();
			}
		}

		#endregion
		
		#endregion
	}
}

#pragma warning restore 1591
