/*
 * Holds one row of the catarticulos table as a bindable entity with change tracking, copying,
 * value equality and validation. Every property reads and writes a CatarticulosEntityData object.
 * Each setter skips unchanged values, raises property and column events around the write, moves
 * Unchanged to Changed, and for the two key columns also updates the EntityId key. AcceptChanges
 * snapshots the current data into _originalData, which IsPropertyChanged, HasDataChanged,
 * GetOriginalEntity and CancelChanges compare against or restore from. The IEditableObject methods
 * keep a separate backupData snapshot for one binding edit, and changes made outside such an edit
 * are reported to the owning TList. Because EntityState is stored inside the data object, swapping
 * entityData also swaps the state.
 */
using System;
using System.Data;
using System.Data.Common;
using System.Data.SqlClient;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Text;
using System.Xml.Serialization;
using Microsoft.Practices.EnterpriseLibrary.Caching;
using Privenex.ZaltanoAvisos.Entities;
using Privenex.ZaltanoAvisos.Entities.Validation;
using Privenex.ZaltanoAvisos;

namespace Privenex.ZaltanoAvisos.Entities
{	
	///<summary>
	/// An object representation of the 'catarticulos' table. [No description found]
	///</summary>
	[CLSCompliant(true)]
	[DataObject]
	[Serializable]	
	public abstract class CatarticulosBase : EntityBase, Privenex.ZaltanoAvisos.Entities.ICatarticulos, IEntityId<CatarticulosKey>, IEntity, ICloneable, ICloneableEx, IEditableObject, IComponent, IDisposable, INotifyPropertyChanged
	{
		#region CancelAddNewEventHandler
		
		/// <summary>
		/// Delegate for the CancelAddNew event handler.
		/// </summary>
		public delegate void CancelAddNewEventHandler(object sender, EventArgs e);
		
		#endregion
	
		#region Private Members
		
		/// <summary>
		/// The live values of the row. Every property getter and setter goes through this object.
		/// CancelEdit and CancelChanges replace it as a whole, and since the entity's EntityState
		/// is stored inside it, that replacement also brings back an earlier state.
		/// </summary>
		private CatarticulosEntityData entityData;
	
		/// <summary>
		/// Snapshot taken by AcceptChanges and null until the first call. While it is null,
		/// IsPropertyChanged and HasDataChanged report true, GetOriginalEntity falls back to Clone,
		/// and CancelChanges resets to empty data.
		/// </summary>
		private CatarticulosEntityData _originalData;
	
		/// <summary>
		/// Copy of entityData taken by BeginEdit. It is held only while inTxn is true, and both
		/// CancelEdit and EndEdit set it back to null.
		/// </summary>
		private CatarticulosEntityData backupData;
	
		/// <summary>
		/// Cache behind EntityTrackingKey. It stays null until the getter first builds it or a
		/// caller assigns a non-null value. OnColumnChanging passes this field, not the property,
		/// to EntityManager.StopTracking.
		/// </summary>
		private string entityTrackingKey;
	
		// ParentCollection
		[NonSerialized] 
		private TList<Catarticulos> parentCollection;
		
		// Transaction
		private bool inTxn = false;
		
		/// <summary>
		/// Stored only for IComponent; the Site property hands it back unchanged and nothing else
		/// in the class reads it.
		/// </summary>
		private System.ComponentModel.ISite _site;
		
		#endregion		
		
		#region Events	
	 			
		/// <summary>
		/// Handler fields behind the ColumnChanging, ColumnChanged and CancelAddNew events.
		/// NonSerialized keeps subscribers out of serialization, so a deserialized entity starts
		/// with no handlers attached.
		/// </summary>
		[NonSerialized]
		private CatarticulosEventHandler onColumnChanging;

		/// <summary>
		/// Invoked by OnColumnChanged after the new value is stored, and only while
		/// SuppressEntityEvents is false.
		/// </summary>
		[NonSerialized]
		private CatarticulosEventHandler onColumnChanged;

		/// <summary>
		/// Invoked only through OnCancelAddNew; no code in this class calls that method itself.
		/// </summary>
		[NonSerialized]
		private CancelAddNewEventHandler onCancelAddNew;

		/// <summary>
		/// Occurs when a column value is changing.
		/// </summary>
		public event CatarticulosEventHandler ColumnChanging
		{
			// Subscribers are combined into onColumnChanging. OnColumnChanging copies that field
			// to a local before testing it for null and invoking it.
			add { onColumnChanging += value; }
			remove { onColumnChanging -= value; }
		}

		/// <summary>
		/// Occurs when a column value has changed.
		/// </summary>
		public event CatarticulosEventHandler ColumnChanged
		{
			// Subscribers are combined into onColumnChanged, which each setter reaches after the
			// write, passing the new value.
			add { onColumnChanged += value; }
			remove { onColumnChanged -= value; }
		}

		#endregion
		
		
		
		#region Constructors
		
		///<summary>
		/// Creates a new <see cref="CatarticulosBase"/> instance.
		///</summary>
		public CatarticulosBase()
		{
			// Starts with empty data whose EntityState is Added. Setters called before any load or
			// AcceptChanges therefore leave the state at Added rather than moving it to Changed.
			this.entityData = new CatarticulosEntityData();
			this.backupData = null;
		}
		
		///<summary>
		/// Creates a new <see cref="CatarticulosBase"/> instance.
		///</summary>
		///<param name="_idCatalogo"></param>
		///<param name="_idarticulo"></param>
		///<param name="_ncm"></param>
		///<param name="_idUnidad"></param>
		///<param name="_cantidad"></param>
		///<param name="_preciounitario"></param>
		///<param name="_estadistica"></param>
		///<param name="_valorrelacionestadistica"></param>
		///<param name="_idPais"></param>
		///<param name="_estadoMerc"></param>
		///<param name="_sufijos"></param>
		///<param name="_descripcion"></param>
		///<param name="_biendeuso"></param>
		///<param name="_codprorrateo"></param>
		///<param name="_insumostemp"></param>
		///<param name="_insumosacons"></param>
		///<param name="_cancelaciones"></param>
		///<param name="_cancCantidad"></param>
		///<param name="_cancnroitem"></param>
		///<param name="_cancnrosubitem"></param>
		///<param name="_deresp"></param>
		///<param name="_valorderesp"></param>
		///<param name="_lapi"></param>
		///<param name="_kgneto"></param>
		///<param name="_fob"></param>
		///<param name="_itfiller"></param>
		///<param name="_otros"></param>
		///<param name="_codigoean"></param>
		///<param name="_artKgUnitario"></param>
		///<param name="_onccaCategoria"></param>
		///<param name="_onccaCortes"></param>
		///<param name="_usuario"></param>
		///<param name="_fecha"></param>
		///<param name="_estado"></param>
		///<param name="_idpaisproc"></param>
		///<param name="_naladisa"></param>
		///<param name="_descripcionMaria"></param>
		///<param name="_observacion1"></param>
		///<param name="_observacion2"></param>
		///<param name="_observacion3"></param>
		///<param name="_observacion4"></param>
		///<param name="_observacion5"></param>
		///<param name="_observacion6"></param>
		///<param name="_observacion7"></param>
		///<param name="_observacion8"></param>
		///<param name="_observacion9"></param>
		public CatarticulosBase(System.String _idCatalogo, System.String _idarticulo, System.String _ncm, System.String _idUnidad, System.Double? _cantidad, System.Double? _preciounitario, System.String _estadistica, System.Double? _valorrelacionestadistica, System.String _idPais, System.String _estadoMerc, System.String _sufijos, System.String _descripcion, System.String _biendeuso, System.String _codprorrateo, System.String _insumostemp, System.String _insumosacons, System.String _cancelaciones, System.String _cancCantidad, System.String _cancnroitem, System.String _cancnrosubitem, System.String _deresp, System.String _valorderesp, System.String _lapi, System.Double? _kgneto, System.Double? _fob, System.String _itfiller, System.String _otros, System.String _codigoean, System.Double? _artKgUnitario, System.String _onccaCategoria, System.String _onccaCortes, System.String _usuario, System.DateTime? _fecha, System.String _estado, System.String _idpaisproc, System.String _naladisa, System.String _descripcionMaria, System.String _observacion1, System.String _observacion2, System.String _observacion3, System.String _observacion4, System.String _observacion5, System.String _observacion6, System.String _observacion7, System.String _observacion8, System.String _observacion9)
		{
			// Fields are filled through the public setters, not the data object directly. Each
			// assignment raises PropertyChanging, ColumnChanging, ColumnChanged and
			// PropertyChanged unless events are suppressed, and the two key setters also fill
			// EntityId. A null argument for a field that is already null is dropped by the
			// setter's equality check and raises nothing.
			this.entityData = new CatarticulosEntityData();
			this.backupData = null;

			this.IdCatalogo = _idCatalogo;
			this.Idarticulo = _idarticulo;
			this.Ncm = _ncm;
			this.IdUnidad = _idUnidad;
			this.Cantidad = _cantidad;
			this.Preciounitario = _preciounitario;
			this.Estadistica = _estadistica;
			this.Valorrelacionestadistica = _valorrelacionestadistica;
			this.IdPais = _idPais;
			this.EstadoMerc = _estadoMerc;
			this.Sufijos = _sufijos;
			this.Descripcion = _descripcion;
			this.Biendeuso = _biendeuso;
			this.Codprorrateo = _codprorrateo;
			this.Insumostemp = _insumostemp;
			this.Insumosacons = _insumosacons;
			this.Cancelaciones = _cancelaciones;
			this.CancCantidad = _cancCantidad;
			this.Cancnroitem = _cancnroitem;
			this.Cancnrosubitem = _cancnrosubitem;
			this.Deresp = _deresp;
			this.Valorderesp = _valorderesp;
			this.Lapi = _lapi;
			this.Kgneto = _kgneto;
			this.Fob = _fob;
			this.Itfiller = _itfiller;
			this.Otros = _otros;
			this.Codigoean = _codigoean;
			this.ArtKgUnitario = _artKgUnitario;
			this.OnccaCategoria = _onccaCategoria;
			this.OnccaCortes = _onccaCortes;
			this.Usuario = _usuario;
			this.Fecha = _fecha;
			this.Estado = _estado;
			this.Idpaisproc = _idpaisproc;
			this.Naladisa = _naladisa;
			this.DescripcionMaria = _descripcionMaria;
			this.Observacion1 = _observacion1;
			this.Observacion2 = _observacion2;
			this.Observacion3 = _observacion3;
			this.Observacion4 = _observacion4;
			this.Observacion5 = _observacion5;
			this.Observacion6 = _observacion6;
			this.Observacion7 = _observacion7;
			this.Observacion8 = _observacion8;
			this.Observacion9 = _observacion9;
		}

		#endregion
		
		#region Factory Methods

		///<summary>
		/// Creates a new <see cref="Catarticulos"/> instance.
		///</summary>
		///<param name="_idCatalogo"></param>
		///<param name="_idarticulo"></param>
		///<param name="_ncm"></param>
		///<param name="_idUnidad"></param>
		///<param name="_cantidad"></param>
		///<param name="_preciounitario"></param>
		///<param name="_estadistica"></param>
		///<param name="_valorrelacionestadistica"></param>
		///<param name="_idPais"></param>
		///<param name="_estadoMerc"></param>
		///<param name="_sufijos"></param>
		///<param name="_descripcion"></param>
		///<param name="_biendeuso"></param>
		///<param name="_codprorrateo"></param>
		///<param name="_insumostemp"></param>
		///<param name="_insumosacons"></param>
		///<param name="_cancelaciones"></param>
		///<param name="_cancCantidad"></param>
		///<param name="_cancnroitem"></param>
		///<param name="_cancnrosubitem"></param>
		///<param name="_deresp"></param>
		///<param name="_valorderesp"></param>
		///<param name="_lapi"></param>
		///<param name="_kgneto"></param>
		///<param name="_fob"></param>
		///<param name="_itfiller"></param>
		///<param name="_otros"></param>
		///<param name="_codigoean"></param>
		///<param name="_artKgUnitario"></param>
		///<param name="_onccaCategoria"></param>
		///<param name="_onccaCortes"></param>
		///<param name="_usuario"></param>
		///<param name="_fecha"></param>
		///<param name="_estado"></param>
		///<param name="_idpaisproc"></param>
		///<param name="_naladisa"></param>
		///<param name="_descripcionMaria"></param>
		///<param name="_observacion1"></param>
		///<param name="_observacion2"></param>
		///<param name="_observacion3"></param>
		///<param name="_observacion4"></param>
		///<param name="_observacion5"></param>
		///<param name="_observacion6"></param>
		///<param name="_observacion7"></param>
		///<param name="_observacion8"></param>
		///<param name="_observacion9"></param>
		public static Catarticulos CreateCatarticulos(System.String _idCatalogo, System.String _idarticulo, System.String _ncm, System.String _idUnidad, System.Double? _cantidad, System.Double? _preciounitario, System.String _estadistica, System.Double? _valorrelacionestadistica, System.String _idPais, System.String _estadoMerc, System.String _sufijos, System.String _descripcion, System.String _biendeuso, System.String _codprorrateo, System.String _insumostemp, System.String _insumosacons, System.String _cancelaciones, System.String _cancCantidad, System.String _cancnroitem, System.String _cancnrosubitem, System.String _deresp, System.String _valorderesp, System.String _lapi, System.Double? _kgneto, System.Double? _fob, System.String _itfiller, System.String _otros, System.String _codigoean, System.Double? _artKgUnitario, System.String _onccaCategoria, System.String _onccaCortes, System.String _usuario, System.DateTime? _fecha, System.String _estado, System.String _idpaisproc, System.String _naladisa, System.String _descripcionMaria, System.String _observacion1, System.String _observacion2, System.String _observacion3, System.String _observacion4, System.String _observacion5, System.String _observacion6, System.String _observacion7, System.String _observacion8, System.String _observacion9)
		{
			// Same field-by-field assignment as the long constructor, but on a new Catarticulos
			// built with its parameterless constructor, so callers get the concrete type.
			// GetOriginalEntity reuses this to turn the snapshot back into an entity.
			// OriginalIdCatalogo and OriginalIdarticulo are not parameters, so they stay unset on
			// the result.
			Catarticulos newCatarticulos = new Catarticulos();
			newCatarticulos.IdCatalogo = _idCatalogo;
			newCatarticulos.Idarticulo = _idarticulo;
			newCatarticulos.Ncm = _ncm;
			newCatarticulos.IdUnidad = _idUnidad;
			newCatarticulos.Cantidad = _cantidad;
			newCatarticulos.Preciounitario = _preciounitario;
			newCatarticulos.Estadistica = _estadistica;
			newCatarticulos.Valorrelacionestadistica = _valorrelacionestadistica;
			newCatarticulos.IdPais = _idPais;
			newCatarticulos.EstadoMerc = _estadoMerc;
			newCatarticulos.Sufijos = _sufijos;
			newCatarticulos.Descripcion = _descripcion;
			newCatarticulos.Biendeuso = _biendeuso;
			newCatarticulos.Codprorrateo = _codprorrateo;
			newCatarticulos.Insumostemp = _insumostemp;
			newCatarticulos.Insumosacons = _insumosacons;
			newCatarticulos.Cancelaciones = _cancelaciones;
			newCatarticulos.CancCantidad = _cancCantidad;
			newCatarticulos.Cancnroitem = _cancnroitem;
			newCatarticulos.Cancnrosubitem = _cancnrosubitem;
			newCatarticulos.Deresp = _deresp;
			newCatarticulos.Valorderesp = _valorderesp;
			newCatarticulos.Lapi = _lapi;
			newCatarticulos.Kgneto = _kgneto;
			newCatarticulos.Fob = _fob;
			newCatarticulos.Itfiller = _itfiller;
			newCatarticulos.Otros = _otros;
			newCatarticulos.Codigoean = _codigoean;
			newCatarticulos.ArtKgUnitario = _artKgUnitario;
			newCatarticulos.OnccaCategoria = _onccaCategoria;
			newCatarticulos.OnccaCortes = _onccaCortes;
			newCatarticulos.Usuario = _usuario;
			newCatarticulos.Fecha = _fecha;
			newCatarticulos.Estado = _estado;
			newCatarticulos.Idpaisproc = _idpaisproc;
			newCatarticulos.Naladisa = _naladisa;
			newCatarticulos.DescripcionMaria = _descripcionMaria;
			newCatarticulos.Observacion1 = _observacion1;
			newCatarticulos.Observacion2 = _observacion2;
			newCatarticulos.Observacion3 = _observacion3;
			newCatarticulos.Observacion4 = _observacion4;
			newCatarticulos.Observacion5 = _observacion5;
			newCatarticulos.Observacion6 = _observacion6;
			newCatarticulos.Observacion7 = _observacion7;
			newCatarticulos.Observacion8 = _observacion8;
			newCatarticulos.Observacion9 = _observacion9;
			return newCatarticulos;
		}
		
		#endregion

		#region Properties
	
		///<summary>
		/// 
		///<para>A 'PK catarticulos_0' index.</para>
		///</summary>
		///<remarks>Maps to CATALOGO NVARCHAR2(20)</remarks>
		[DataObjectField(true, false, false, 20)]
		[Description("")]
		[Bindable(true)]
		public virtual System.String IdCatalogo
		{
			// First part of the primary key. DataObjectField marks it as key, not identity, not
			// nullable, length 20. AddValidationRules pairs it with a NotNull rule and a
			// 20-character limit, but the setter itself accepts null or longer text.
			get { return entityData.IdCatalogo; }	
			set
			{
				// String equality compares by value. Assigning the current text again returns
				// before any event fires or the state changes, so rebinding the same value does
				// not mark the row Changed.
				if (entityData.IdCatalogo == value)
					return;
					
				// Order matters here. PropertyChanging and ColumnChanging run while entityData
				// still holds the old value, which is the value passed to ColumnChanging.
				// ColumnChanged and PropertyChanged follow the write and receive the new value.
				OnPropertyChanging("IdCatalogo");				
				OnColumnChanging(CatarticulosColumn.IdCatalogo, entityData.IdCatalogo);
				entityData.IdCatalogo = value;
				
				// Keeps the key object in step with the property. Reading EntityId creates the key
				// on first use, so this line may allocate it.
				EntityId.IdCatalogo = value;
				
				// Only Unchanged moves to Changed. An Added row stays Added, and a row in any
				// other state keeps that state.
				if (this.EntityState == EntityState.Unchanged)
					this.EntityState = EntityState.Changed;
					
				// Besides raising ColumnChanged, this goes on to OnEntityChanged, which tells the
				// parent TList about the change unless an edit transaction is open or events are
				// suppressed.
				OnColumnChanged(CatarticulosColumn.IdCatalogo, entityData.IdCatalogo);
				OnPropertyChanged("IdCatalogo");
			}
		}
		
		/// <summary>
		/// Gets or sets the original value of the IdCatalogo key.
		/// </summary>
		[Browsable(false)]
		public virtual System.String OriginalIdCatalogo
		{
			// Passes straight to the data field with no events and no state change. Setting
			// IdCatalogo does not touch it. Copy carries it across, and AcceptChanges snapshots it
			// along with the rest of entityData.
			get { return entityData.OriginalIdCatalogo; }
			set { entityData.OriginalIdCatalogo = value; }
		}
		
		///<summary>
		/// 
		///<para>A 'PK catarticulos_0' index.</para>
		///</summary>
		///<remarks>Maps to IDARTICULO VARCHAR2(80)</remarks>
		[DataObjectField(true, false, false, 80)]
		[Description("")]
		[Bindable(true)]
		public virtual System.String Idarticulo
		{
			// Second part of the primary key, not nullable and up to 80 characters. Together with
			// IdCatalogo it forms EntityTrackingKey and the first two terms of GetHashCode.
			get { return entityData.Idarticulo; }	
			set
			{
				if (entityData.Idarticulo == value)
					return;
					
				OnPropertyChanging("Idarticulo");				
				OnColumnChanging(CatarticulosColumn.Idarticulo, entityData.Idarticulo);
				entityData.Idarticulo = value;
				
				// As in the IdCatalogo setter, the key object receives the new value, so the
				// property and EntityId agree after every set that gets past the equality check.
				EntityId.Idarticulo = value;
				
				if (this.EntityState == EntityState.Unchanged)
					this.EntityState = EntityState.Changed;
					
				OnColumnChanged(CatarticulosColumn.Idarticulo, entityData.Idarticulo);
				OnPropertyChanged("Idarticulo");
			}
		}
		
		/// <summary>
		/// Gets or sets the original value of the Idarticulo key.
		/// </summary>
		[Browsable(false)]
		public virtual System.String OriginalIdarticulo
		{
			// Raw access to the stored original Idarticulo. Like OriginalIdCatalogo, it is filled
			// only by callers or by Copy, never by the Idarticulo setter.
			get { return entityData.OriginalIdarticulo; }
			set { entityData.OriginalIdarticulo = value; }
		}
		
		///<summary>
		/// 
		///<para>A 'catArticulos_NCM_FK' foreign key</para>
		///</summary>
		///<remarks>Maps to NCM VARCHAR2(15)</remarks>
		[DataObjectField(false, false, true, 15)]
		[Description("")]
		[Bindable(true)]
		public virtual System.String Ncm
		{
			// Nullable foreign key column of up to 15 characters. Non-key setters like this one
			// skip the EntityId update but otherwise follow the same sequence: compare, notify,
			// write, mark Changed, notify.
			get { return entityData.Ncm; }	
			set
			{
				if (entityData.Ncm == value)
					return;
					
				OnPropertyChanging("Ncm");				
				OnColumnChanging(CatarticulosColumn.Ncm, entityData.Ncm);
				entityData.Ncm = value;
				
				if (this.EntityState == EntityState.Unchanged)
					this.EntityState = EntityState.Changed;
					
				OnColumnChanged(CatarticulosColumn.Ncm, entityData.Ncm);
				OnPropertyChanged("Ncm");
			}
		}
		
		///<summary>
		/// 
		///<para>A 'catArticulos_TIPUNID_FK' foreign key</para>
		///</summary>
		///<remarks>Maps to IDUNIDAD NVARCHAR2(2)</remarks>
		[DataObjectField(false, false, true, 2)]
		[Description("")]
		[Bindable(true)]
		public virtual System.String IdUnidad
		{
			// Nullable foreign key of at most 2 characters. A longer value is stored as given, and
			// only the StringMaxLength rule in AddValidationRules flags it later.
			get { return entityData.IdUnidad; }	
			set
			{
				if (entityData.IdUnidad == value)
					return;
					
				OnPropertyChanging("IdUnidad");				
				OnColumnChanging(CatarticulosColumn.IdUnidad, entityData.IdUnidad);
				entityData.IdUnidad = value;
				
				if (this.EntityState == EntityState.Unchanged)
					this.EntityState = EntityState.Changed;
					
				OnColumnChanged(CatarticulosColumn.IdUnidad, entityData.IdUnidad);
				OnPropertyChanged("IdUnidad");
			}
		}
		
		///<summary>
		/// 
		///<para></para>
		///</summary>
		///<remarks>Maps to CANTIDAD NVARCHAR2(126)</remarks>
		[DataObjectField(false, false, true)]
		[Description("")]
		[Bindable(true)]
		public virtual System.Double? Cantidad
		{
			// Nullable double compared with the lifted ==. Null equals only null, and numbers
			// compare by value, so setting 2.0 over 2.0 raises nothing while null to 0 counts as a
			// change. DataObjectField gives no length, and no validation rule covers this column.
			get { return entityData.Cantidad; }	
			set
			{
				if (entityData.Cantidad == value)
					return;
					
				OnPropertyChanging("Cantidad");				
				OnColumnChanging(CatarticulosColumn.Cantidad, entityData.Cantidad);
				entityData.Cantidad = value;
				
				if (this.EntityState == EntityState.Unchanged)
					this.EntityState = EntityState.Changed;
					
				OnColumnChanged(CatarticulosColumn.Cantidad, entityData.Cantidad);
				OnPropertyChanged("Cantidad");
			}
		}
		
		///<summary>
		/// 
		///<para></para>
		///</summary>
		///<remarks>Maps to PRECIOUNITARIO NVARCHAR2(126)</remarks>
		[DataObjectField(false, false, true)]
		[Description("")]
		[Bindable(true)]
		public virtual System.Double? Preciounitario
		{
			// Nullable double with no validation rule. The setter accepts any value, including
			// negatives, zero or null.
			get { return entityData.Preciounitario; }	
			set
			{
				if (entityData.Preciounitario == value)
					return;
					
				OnPropertyChanging("Preciounitario");				
				OnColumnChanging(CatarticulosColumn.Preciounitario, entityData.Preciounitario);
				entityData.Preciounitario = value;
				
				if (this.EntityState == EntityState.Unchanged)
					this.EntityState = EntityState.Changed;
					
				OnColumnChanged(CatarticulosColumn.Preciounitario, entityData.Preciounitario);
				OnPropertyChanged("Preciounitario");
			}
		}
		
		///<summary>
		/// 
		///<para>A 'catArticulos_TIPUNIDEST_FK' foreign key</para>
		///</summary>
		///<remarks>Maps to ESTADISTICA NVARCHAR2(2)</remarks>
		[DataObjectField(false, false, true, 2)]
		[Description("")]
		[Bindable(true)]
		public virtual System.String Estadistica
		{
			// Nullable foreign key of up to 2 characters. Its limit matches both the
			// DataObjectField length and the rule in AddValidationRules.
			get { return entityData.Estadistica; }	
			set
			{
				if (entityData.Estadistica == value)
					return;
					
				OnPropertyChanging("Estadistica");				
				OnColumnChanging(CatarticulosColumn.Estadistica, entityData.Estadistica);
				entityData.Estadistica = value;
				
				if (this.EntityState == EntityState.Unchanged)
					this.EntityState = EntityState.Changed;
					
				OnColumnChanged(CatarticulosColumn.Estadistica, entityData.Estadistica);
				OnPropertyChanged("Estadistica");
			}
		}
		
		///<summary>
		/// 
		///<para></para>
		///</summary>
		///<remarks>Maps to VALORRELACIONESTADISTICA NVARCHAR2(126)</remarks>
		[DataObjectField(false, false, true)]
		[Description("")]
		[Bindable(true)]
		public virtual System.Double? Valorrelacionestadistica
		{
			// Nullable double. ColumnChanging receives the boxed old value, so a handler sees null
			// when the field was empty before this set.
			get { return entityData.Valorrelacionestadistica; }	
			set
			{
				if (entityData.Valorrelacionestadistica == value)
					return;
					
				OnPropertyChanging("Valorrelacionestadistica");				
				OnColumnChanging(CatarticulosColumn.Valorrelacionestadistica, entityData.Valorrelacionestadistica);
				entityData.Valorrelacionestadistica = value;
				
				if (this.EntityState == EntityState.Unchanged)
					this.EntityState = EntityState.Changed;
					
				OnColumnChanged(CatarticulosColumn.Valorrelacionestadistica, entityData.Valorrelacionestadistica);
				OnPropertyChanged("Valorrelacionestadistica");
			}
		}
		
		///<summary>
		/// 
		///<para>A 'catArticulos_PAIS_FK' foreign key</para>
		///</summary>
		///<remarks>Maps to IDPAIS NVARCHAR2(3)</remarks>
		[DataObjectField(false, false, true, 3)]
		[Description("")]
		[Bindable(true)]
		public virtual System.String IdPais
		{
			// Nullable foreign key of at most 3 characters, checked only by the validation rule,
			// not by the setter.
			get { return entityData.IdPais; }	
			set
			{
				if (entityData.IdPais == value)
					return;
					
				OnPropertyChanging("IdPais");				
				OnColumnChanging(CatarticulosColumn.IdPais, entityData.IdPais);
				entityData.IdPais = value;
				
				if (this.EntityState == EntityState.Unchanged)
					this.EntityState = EntityState.Changed;
					
				OnColumnChanged(CatarticulosColumn.IdPais, entityData.IdPais);
				OnPropertyChanged("IdPais");
			}
		}
		
		///<summary>
		/// 
		///<para>A 'catArticulos_PADS_FK' foreign key</para>
		///</summary>
		///<remarks>Maps to ESTADOMERC NVARCHAR2(1)</remarks>
		[DataObjectField(false, false, true, 1)]
		[Description("")]
		[Bindable(true)]
		public virtual System.String EstadoMerc
		{
			// Single-character nullable foreign key. Null and the empty string are different
			// values here, so replacing null with an empty string marks the row Changed and raises
			// every event.
			get { return entityData.EstadoMerc; }	
			set
			{
				if (entityData.EstadoMerc == value)
					return;
					
				OnPropertyChanging("EstadoMerc");				
				OnColumnChanging(CatarticulosColumn.EstadoMerc, entityData.EstadoMerc);
				entityData.EstadoMerc = value;
				
				if (this.EntityState == EntityState.Unchanged)
					this.EntityState = EntityState.Changed;
					
				OnColumnChanged(CatarticulosColumn.EstadoMerc, entityData.EstadoMerc);
				OnPropertyChanged("EstadoMerc");
			}
		}
		
		///<summary>
		/// 
		///<para></para>
		///</summary>
		///<remarks>Maps to SUFIJOS NVARCHAR2(255)</remarks>
		[DataObjectField(false, false, true, 255)]
		[Description("")]
		[Bindable(true)]
		public virtual System.String Sufijos
		{
			// Nullable text of up to 255 characters. Like every string property, the setter
			// compares contents, not references.
			get { return entityData.Sufijos; }	
			set
			{
				if (entityData.Sufijos == value)
					return;
					
				OnPropertyChanging("Sufijos");				
				OnColumnChanging(CatarticulosColumn.Sufijos, entityData.Sufijos);
				entityData.Sufijos = value;
				
				if (this.EntityState == EntityState.Unchanged)
					this.EntityState = EntityState.Changed;
					
				OnColumnChanged(CatarticulosColumn.Sufijos, entityData.Sufijos);
				OnPropertyChanged("Sufijos");
			}
		}
		
		///<summary>
		/// 
		///<para></para>
		///</summary>
		///<remarks>Maps to DESCRIPCION NVARCHAR2(4000)</remarks>
		[DataObjectField(false, false, true, 4000)]
		[Description("")]
		[Bindable(true)]
		public virtual System.String Descripcion
		{
			// Long nullable text of up to 4000 characters. ValueEquals and GetHashCode include it
			// in full, so very long descriptions make those calls proportionally longer.
			get { return entityData.Descripcion; }	
			set
			{
				if (entityData.Descripcion == value)
					return;
					
				OnPropertyChanging("Descripcion");				
				OnColumnChanging(CatarticulosColumn.Descripcion, entityData.Descripcion);
				entityData.Descripcion = value;
				
				if (this.EntityState == EntityState.Unchanged)
					this.EntityState = EntityState.Changed;
					
				OnColumnChanged(CatarticulosColumn.Descripcion, entityData.Descripcion);
				OnPropertyChanged("Descripcion");
			}
		}
		
		///<summary>
		/// 
		///<para></para>
		///</summary>
		///<remarks>Maps to BIENDEUSO NVARCHAR2(1)</remarks>
		[DataObjectField(false, false, true, 1)]
		[Description("")]
		[Bindable(true)]
		public virtual System.String Biendeuso
		{
			// One-character nullable column. A two-character value passes the setter and is caught
			// only when validation runs.
			get { return entityData.Biendeuso; }	
			set
			{
				if (entityData.Biendeuso == value)
					return;
					
				OnPropertyChanging("Biendeuso");				
				OnColumnChanging(CatarticulosColumn.Biendeuso, entityData.Biendeuso);
				entityData.Biendeuso = value;
				
				if (this.EntityState == EntityState.Unchanged)
					this.EntityState = EntityState.Changed;
					
				OnColumnChanged(CatarticulosColumn.Biendeuso, entityData.Biendeuso);
				OnPropertyChanged("Biendeuso");
			}
		}
		
		///<summary>
		/// 
		///<para></para>
		///</summary>
		///<remarks>Maps to CODPRORRATEO NVARCHAR2(30)</remarks>
		[DataObjectField(false, false, true, 30)]
		[Description("")]
		[Bindable(true)]
		public virtual System.String Codprorrateo
		{
			// Nullable text of up to 30 characters. Like the other plain columns, setting it while
			// the row is Unchanged moves the state to Changed.
			get { return entityData.Codprorrateo; }	
			set
			{
				if (entityData.Codprorrateo == value)
					return;
					
				OnPropertyChanging("Codprorrateo");				
				OnColumnChanging(CatarticulosColumn.Codprorrateo, entityData.Codprorrateo);
				entityData.Codprorrateo = value;
				
				if (this.EntityState == EntityState.Unchanged)
					this.EntityState = EntityState.Changed;
					
				OnColumnChanged(CatarticulosColumn.Codprorrateo, entityData.Codprorrateo);
				OnPropertyChanged("Codprorrateo");
			}
		}
		
		///<summary>
		/// 
		///<para></para>
		///</summary>
		///<remarks>Maps to INSUMOSTEMP NVARCHAR2(20)</remarks>
		[DataObjectField(false, false, true, 20)]
		[Description("")]
		[Bindable(true)]
		public virtual System.String Insumostemp
		{
			// Nullable text of up to 20 characters, compared and hashed as a string like the other
			// text columns.
			get { return entityData.Insumostemp; }	
			set
			{
				if (entityData.Insumostemp == value)
					return;
					
				OnPropertyChanging("Insumostemp");				
				OnColumnChanging(CatarticulosColumn.Insumostemp, entityData.Insumostemp);
				entityData.Insumostemp = value;
				
				if (this.EntityState == EntityState.Unchanged)
					this.EntityState = EntityState.Changed;
					
				OnColumnChanged(CatarticulosColumn.Insumostemp, entityData.Insumostemp);
				OnPropertyChanged("Insumostemp");
			}
		}
		
		///<summary>
		/// 
		///<para></para>
		///</summary>
		///<remarks>Maps to INSUMOSACONS NVARCHAR2(20)</remarks>
		[DataObjectField(false, false, true, 20)]
		[Description("")]
		[Bindable(true)]
		public virtual System.String Insumosacons
		{
			// Nullable text of up to 20 characters. The limit lives only in AddValidationRules and
			// the DataObjectField attribute.
			get { return entityData.Insumosacons; }	
			set
			{
				if (entityData.Insumosacons == value)
					return;
					
				OnPropertyChanging("Insumosacons");				
				OnColumnChanging(CatarticulosColumn.Insumosacons, entityData.Insumosacons);
				entityData.Insumosacons = value;
				
				if (this.EntityState == EntityState.Unchanged)
					this.EntityState = EntityState.Changed;
					
				OnColumnChanged(CatarticulosColumn.Insumosacons, entityData.Insumosacons);
				OnPropertyChanged("Insumosacons");
			}
		}
		
		///<summary>
		/// 
		///<para></para>
		///</summary>
		///<remarks>Maps to CANCELACIONES NVARCHAR2(20)</remarks>
		[DataObjectField(false, false, true, 20)]
		[Description("")]
		[Bindable(true)]
		public virtual System.String Cancelaciones
		{
			// Nullable text of up to 20 characters, stored as text even though cancellation data
			// might look numeric.
			get { return entityData.Cancelaciones; }	
			set
			{
				if (entityData.Cancelaciones == value)
					return;
					
				OnPropertyChanging("Cancelaciones");				
				OnColumnChanging(CatarticulosColumn.Cancelaciones, entityData.Cancelaciones);
				entityData.Cancelaciones = value;
				
				if (this.EntityState == EntityState.Unchanged)
					this.EntityState = EntityState.Changed;
					
				OnColumnChanged(CatarticulosColumn.Cancelaciones, entityData.Cancelaciones);
				OnPropertyChanged("Cancelaciones");
			}
		}
		
		///<summary>
		/// 
		///<para></para>
		///</summary>
		///<remarks>Maps to CANCCANTIDAD NVARCHAR2(10)</remarks>
		[DataObjectField(false, false, true, 10)]
		[Description("")]
		[Bindable(true)]
		public virtual System.String CancCantidad
		{
			// Stored as text of up to 10 characters rather than a number, so equality, hashing and
			// ToString treat it as a string. For example, "5" and "05" count as different values.
			get { return entityData.CancCantidad; }	
			set
			{
				if (entityData.CancCantidad == value)
					return;
					
				OnPropertyChanging("CancCantidad");				
				OnColumnChanging(CatarticulosColumn.CancCantidad, entityData.CancCantidad);
				entityData.CancCantidad = value;
				
				if (this.EntityState == EntityState.Unchanged)
					this.EntityState = EntityState.Changed;
					
				OnColumnChanged(CatarticulosColumn.CancCantidad, entityData.CancCantidad);
				OnPropertyChanged("CancCantidad");
			}
		}
		
		///<summary>
		/// 
		///<para></para>
		///</summary>
		///<remarks>Maps to CANCNROITEM NVARCHAR2(15)</remarks>
		[DataObjectField(false, false, true, 15)]
		[Description("")]
		[Bindable(true)]
		public virtual System.String Cancnroitem
		{
			// Nullable text of up to 15 characters, part of the same cancellation group of columns
			// as the three around it.
			get { return entityData.Cancnroitem; }	
			set
			{
				if (entityData.Cancnroitem == value)
					return;
					
				OnPropertyChanging("Cancnroitem");				
				OnColumnChanging(CatarticulosColumn.Cancnroitem, entityData.Cancnroitem);
				entityData.Cancnroitem = value;
				
				if (this.EntityState == EntityState.Unchanged)
					this.EntityState = EntityState.Changed;
					
				OnColumnChanged(CatarticulosColumn.Cancnroitem, entityData.Cancnroitem);
				OnPropertyChanged("Cancnroitem");
			}
		}
		
		///<summary>
		/// 
		///<para></para>
		///</summary>
		///<remarks>Maps to CANCNROSUBITEM NVARCHAR2(15)</remarks>
		[DataObjectField(false, false, true, 15)]
		[Description("")]
		[Bindable(true)]
		public virtual System.String Cancnrosubitem
		{
			// Nullable text of up to 15 characters, handled exactly like Cancnroitem.
			get { return entityData.Cancnrosubitem; }	
			set
			{
				if (entityData.Cancnrosubitem == value)
					return;
					
				OnPropertyChanging("Cancnrosubitem");				
				OnColumnChanging(CatarticulosColumn.Cancnrosubitem, entityData.Cancnrosubitem);
				entityData.Cancnrosubitem = value;
				
				if (this.EntityState == EntityState.Unchanged)
					this.EntityState = EntityState.Changed;
					
				OnColumnChanged(CatarticulosColumn.Cancnrosubitem, entityData.Cancnrosubitem);
				OnPropertyChanged("Cancnrosubitem");
			}
		}
		
		///<summary>
		/// 
		///<para></para>
		///</summary>
		///<remarks>Maps to DERESP NVARCHAR2(50)</remarks>
		[DataObjectField(false, false, true, 50)]
		[Description("")]
		[Bindable(true)]
		public virtual System.String Deresp
		{
			// Nullable text of up to 50 characters.
			get { return entityData.Deresp; }	
			set
			{
				if (entityData.Deresp == value)
					return;
					
				OnPropertyChanging("Deresp");				
				OnColumnChanging(CatarticulosColumn.Deresp, entityData.Deresp);
				entityData.Deresp = value;
				
				if (this.EntityState == EntityState.Unchanged)
					this.EntityState = EntityState.Changed;
					
				OnColumnChanged(CatarticulosColumn.Deresp, entityData.Deresp);
				OnPropertyChanged("Deresp");
			}
		}
		
		///<summary>
		/// 
		///<para></para>
		///</summary>
		///<remarks>Maps to VALORDERESP NVARCHAR2(50)</remarks>
		[DataObjectField(false, false, true, 50)]
		[Description("")]
		[Bindable(true)]
		public virtual System.String Valorderesp
		{
			// Nullable text of up to 50 characters, compared as a string even if it holds a value.
			get { return entityData.Valorderesp; }	
			set
			{
				if (entityData.Valorderesp == value)
					return;
					
				OnPropertyChanging("Valorderesp");				
				OnColumnChanging(CatarticulosColumn.Valorderesp, entityData.Valorderesp);
				entityData.Valorderesp = value;
				
				if (this.EntityState == EntityState.Unchanged)
					this.EntityState = EntityState.Changed;
					
				OnColumnChanged(CatarticulosColumn.Valorderesp, entityData.Valorderesp);
				OnPropertyChanged("Valorderesp");
			}
		}
		
		///<summary>
		/// 
		///<para></para>
		///</summary>
		///<remarks>Maps to LAPI NVARCHAR2(1)</remarks>
		[DataObjectField(false, false, true, 1)]
		[Description("")]
		[Bindable(true)]
		public virtual System.String Lapi
		{
			// Nullable one-character column. Null and the empty string are distinct here, as with
			// every string property.
			get { return entityData.Lapi; }	
			set
			{
				if (entityData.Lapi == value)
					return;
					
				OnPropertyChanging("Lapi");				
				OnColumnChanging(CatarticulosColumn.Lapi, entityData.Lapi);
				entityData.Lapi = value;
				
				if (this.EntityState == EntityState.Unchanged)
					this.EntityState = EntityState.Changed;
					
				OnColumnChanged(CatarticulosColumn.Lapi, entityData.Lapi);
				OnPropertyChanged("Lapi");
			}
		}
		
		///<summary>
		/// 
		///<para></para>
		///</summary>
		///<remarks>Maps to KGNETO FLOAT (126)</remarks>
		[DataObjectField(false, false, true)]
		[Description("")]
		[Bindable(true)]
		public virtual System.Double? Kgneto
		{
			// Nullable double. In GetHashCode and ToString its text comes from
			// Nullable<double>.ToString, which follows the current culture, so 1.5 may print as
			// 1,5 on some systems.
			get { return entityData.Kgneto; }	
			set
			{
				if (entityData.Kgneto == value)
					return;
					
				OnPropertyChanging("Kgneto");				
				OnColumnChanging(CatarticulosColumn.Kgneto, entityData.Kgneto);
				entityData.Kgneto = value;
				
				if (this.EntityState == EntityState.Unchanged)
					this.EntityState = EntityState.Changed;
					
				OnColumnChanged(CatarticulosColumn.Kgneto, entityData.Kgneto);
				OnPropertyChanged("Kgneto");
			}
		}
		
		///<summary>
		/// 
		///<para></para>
		///</summary>
		///<remarks>Maps to FOB FLOAT (126)</remarks>
		[DataObjectField(false, false, true)]
		[Description("")]
		[Bindable(true)]
		public virtual System.Double? Fob
		{
			// Nullable double with no validation rule. Its ColumnChanging event carries the old
			// value boxed, or null if it was empty.
			get { return entityData.Fob; }	
			set
			{
				if (entityData.Fob == value)
					return;
					
				OnPropertyChanging("Fob");				
				OnColumnChanging(CatarticulosColumn.Fob, entityData.Fob);
				entityData.Fob = value;
				
				if (this.EntityState == EntityState.Unchanged)
					this.EntityState = EntityState.Changed;
					
				OnColumnChanged(CatarticulosColumn.Fob, entityData.Fob);
				OnPropertyChanged("Fob");
			}
		}
		
		///<summary>
		/// 
		///<para></para>
		///</summary>
		///<remarks>Maps to ITFILLER NVARCHAR2(15)</remarks>
		[DataObjectField(false, false, true, 15)]
		[Description("")]
		[Bindable(true)]
		public virtual System.String Itfiller
		{
			// Nullable text of up to 15 characters.
			get { return entityData.Itfiller; }	
			set
			{
				if (entityData.Itfiller == value)
					return;
					
				OnPropertyChanging("Itfiller");				
				OnColumnChanging(CatarticulosColumn.Itfiller, entityData.Itfiller);
				entityData.Itfiller = value;
				
				if (this.EntityState == EntityState.Unchanged)
					this.EntityState = EntityState.Changed;
					
				OnColumnChanged(CatarticulosColumn.Itfiller, entityData.Itfiller);
				OnPropertyChanged("Itfiller");
			}
		}
		
		///<summary>
		/// 
		///<para></para>
		///</summary>
		///<remarks>Maps to OTROS NVARCHAR2(1000)</remarks>
		[DataObjectField(false, false, true, 1000)]
		[Description("")]
		[Bindable(true)]
		public virtual System.String Otros
		{
			// Nullable text of up to 1000 characters.
			get { return entityData.Otros; }	
			set
			{
				if (entityData.Otros == value)
					return;
					
				OnPropertyChanging("Otros");				
				OnColumnChanging(CatarticulosColumn.Otros, entityData.Otros);
				entityData.Otros = value;
				
				if (this.EntityState == EntityState.Unchanged)
					this.EntityState = EntityState.Changed;
					
				OnColumnChanged(CatarticulosColumn.Otros, entityData.Otros);
				OnPropertyChanged("Otros");
			}
		}
		
		///<summary>
		/// 
		///<para></para>
		///</summary>
		///<remarks>Maps to CODIGOEAN NVARCHAR2(14)</remarks>
		[DataObjectField(false, false, true, 14)]
		[Description("")]
		[Bindable(true)]
		public virtual System.String Codigoean
		{
			// Nullable text of up to 14 characters. No format check beyond the length rule is
			// applied.
			get { return entityData.Codigoean; }	
			set
			{
				if (entityData.Codigoean == value)
					return;
					
				OnPropertyChanging("Codigoean");				
				OnColumnChanging(CatarticulosColumn.Codigoean, entityData.Codigoean);
				entityData.Codigoean = value;
				
				if (this.EntityState == EntityState.Unchanged)
					this.EntityState = EntityState.Changed;
					
				OnColumnChanged(CatarticulosColumn.Codigoean, entityData.Codigoean);
				OnPropertyChanged("Codigoean");
			}
		}
		
		///<summary>
		/// 
		///<para></para>
		///</summary>
		///<remarks>Maps to ARTKGUNITARIO NVARCHAR2(126)</remarks>
		[DataObjectField(false, false, true)]
		[Description("")]
		[Bindable(true)]
		public virtual System.Double? ArtKgUnitario
		{
			// Nullable double. No length appears in DataObjectField, and no rule is added for it.
			get { return entityData.ArtKgUnitario; }	
			set
			{
				if (entityData.ArtKgUnitario == value)
					return;
					
				OnPropertyChanging("ArtKgUnitario");				
				OnColumnChanging(CatarticulosColumn.ArtKgUnitario, entityData.ArtKgUnitario);
				entityData.ArtKgUnitario = value;
				
				if (this.EntityState == EntityState.Unchanged)
					this.EntityState = EntityState.Changed;
					
				OnColumnChanged(CatarticulosColumn.ArtKgUnitario, entityData.ArtKgUnitario);
				OnPropertyChanged("ArtKgUnitario");
			}
		}
		
		///<summary>
		/// 
		///<para></para>
		///</summary>
		///<remarks>Maps to ONCCACATEGORIA NVARCHAR2(7)</remarks>
		[DataObjectField(false, false, true, 7)]
		[Description("")]
		[Bindable(true)]
		public virtual System.String OnccaCategoria
		{
			// Nullable text of at most 7 characters.
			get { return entityData.OnccaCategoria; }	
			set
			{
				if (entityData.OnccaCategoria == value)
					return;
					
				OnPropertyChanging("OnccaCategoria");				
				OnColumnChanging(CatarticulosColumn.OnccaCategoria, entityData.OnccaCategoria);
				entityData.OnccaCategoria = value;
				
				if (this.EntityState == EntityState.Unchanged)
					this.EntityState = EntityState.Changed;
					
				OnColumnChanged(CatarticulosColumn.OnccaCategoria, entityData.OnccaCategoria);
				OnPropertyChanged("OnccaCategoria");
			}
		}
		
		///<summary>
		/// 
		///<para></para>
		///</summary>
		///<remarks>Maps to ONCCACORTES NVARCHAR2(7)</remarks>
		[DataObjectField(false, false, true, 7)]
		[Description("")]
		[Bindable(true)]
		public virtual System.String OnccaCortes
		{
			// Nullable text of at most 7 characters, with the same limit as OnccaCategoria.
			get { return entityData.OnccaCortes; }	
			set
			{
				if (entityData.OnccaCortes == value)
					return;
					
				OnPropertyChanging("OnccaCortes");				
				OnColumnChanging(CatarticulosColumn.OnccaCortes, entityData.OnccaCortes);
				entityData.OnccaCortes = value;
				
				if (this.EntityState == EntityState.Unchanged)
					this.EntityState = EntityState.Changed;
					
				OnColumnChanged(CatarticulosColumn.OnccaCortes, entityData.OnccaCortes);
				OnPropertyChanged("OnccaCortes");
			}
		}
		
		///<summary>
		/// 
		///<para></para>
		///</summary>
		///<remarks>Maps to USUARIO NVARCHAR2(200)</remarks>
		[DataObjectField(false, false, true, 200)]
		[Description("")]
		[Bindable(true)]
		public virtual System.String Usuario
		{
			// Nullable text of up to 200 characters. It is set like any other column, and nothing
			// in this class fills it in automatically.
			get { return entityData.Usuario; }	
			set
			{
				if (entityData.Usuario == value)
					return;
					
				OnPropertyChanging("Usuario");				
				OnColumnChanging(CatarticulosColumn.Usuario, entityData.Usuario);
				entityData.Usuario = value;
				
				if (this.EntityState == EntityState.Unchanged)
					this.EntityState = EntityState.Changed;
					
				OnColumnChanged(CatarticulosColumn.Usuario, entityData.Usuario);
				OnPropertyChanged("Usuario");
			}
		}
		
		///<summary>
		/// 
		///<para></para>
		///</summary>
		///<remarks>Maps to FECHA DATE(7)</remarks>
		[DataObjectField(false, false, true)]
		[Description("")]
		[Bindable(true)]
		public virtual System.DateTime? Fecha
		{
			// Nullable DateTime compared with the lifted ==. DateTime equality looks only at
			// ticks, so two values with the same ticks but a different Kind count as equal and
			// raise nothing.
			get { return entityData.Fecha; }	
			set
			{
				if (entityData.Fecha == value)
					return;
					
				OnPropertyChanging("Fecha");				
				OnColumnChanging(CatarticulosColumn.Fecha, entityData.Fecha);
				entityData.Fecha = value;
				
				if (this.EntityState == EntityState.Unchanged)
					this.EntityState = EntityState.Changed;
					
				OnColumnChanged(CatarticulosColumn.Fecha, entityData.Fecha);
				OnPropertyChanged("Fecha");
			}
		}
		
		///<summary>
		/// 
		///<para></para>
		///</summary>
		///<remarks>Maps to ESTADO NVARCHAR2(20)</remarks>
		[DataObjectField(false, false, true, 20)]
		[Description("")]
		[Bindable(true)]
		public virtual System.String Estado
		{
			// Nullable text of up to 20 characters. It is unrelated to EntityState, which is held
			// in the data object, not in this column.
			get { return entityData.Estado; }	
			set
			{
				if (entityData.Estado == value)
					return;
					
				OnPropertyChanging("Estado");				
				OnColumnChanging(CatarticulosColumn.Estado, entityData.Estado);
				entityData.Estado = value;
				
				if (this.EntityState == EntityState.Unchanged)
					this.EntityState = EntityState.Changed;
					
				OnColumnChanged(CatarticulosColumn.Estado, entityData.Estado);
				OnPropertyChanged("Estado");
			}
		}
		
		///<summary>
		/// 
		///<para></para>
		///</summary>
		///<remarks>Maps to IDPAISPROC NVARCHAR2(4)</remarks>
		[DataObjectField(false, false, true, 4)]
		[Description("")]
		[Bindable(true)]
		public virtual System.String Idpaisproc
		{
			// Nullable text of up to 4 characters.
			get { return entityData.Idpaisproc; }	
			set
			{
				if (entityData.Idpaisproc == value)
					return;
					
				OnPropertyChanging("Idpaisproc");				
				OnColumnChanging(CatarticulosColumn.Idpaisproc, entityData.Idpaisproc);
				entityData.Idpaisproc = value;
				
				if (this.EntityState == EntityState.Unchanged)
					this.EntityState = EntityState.Changed;
					
				OnColumnChanged(CatarticulosColumn.Idpaisproc, entityData.Idpaisproc);
				OnPropertyChanged("Idpaisproc");
			}
		}
		
		///<summary>
		/// 
		///<para></para>
		///</summary>
		///<remarks>Maps to NALADISA NVARCHAR2(10)</remarks>
		[DataObjectField(false, false, true, 10)]
		[Description("")]
		[Bindable(true)]
		public virtual System.String Naladisa
		{
			// Nullable text of up to 10 characters.
			get { return entityData.Naladisa; }	
			set
			{
				if (entityData.Naladisa == value)
					return;
					
				OnPropertyChanging("Naladisa");				
				OnColumnChanging(CatarticulosColumn.Naladisa, entityData.Naladisa);
				entityData.Naladisa = value;
				
				if (this.EntityState == EntityState.Unchanged)
					this.EntityState = EntityState.Changed;
					
				OnColumnChanged(CatarticulosColumn.Naladisa, entityData.Naladisa);
				OnPropertyChanged("Naladisa");
			}
		}
		
		///<summary>
		/// 
		///<para></para>
		///</summary>
		///<remarks>Maps to DESCRIPCION_MARIA NVARCHAR2(400)</remarks>
		[DataObjectField(false, false, true, 400)]
		[Description("")]
		[Bindable(true)]
		public virtual System.String DescripcionMaria
		{
			// Nullable text of up to 400 characters. Its database column name uses an underscore,
			// as TableColumns shows.
			get { return entityData.DescripcionMaria; }	
			set
			{
				if (entityData.DescripcionMaria == value)
					return;
					
				OnPropertyChanging("DescripcionMaria");				
				OnColumnChanging(CatarticulosColumn.DescripcionMaria, entityData.DescripcionMaria);
				entityData.DescripcionMaria = value;
				
				if (this.EntityState == EntityState.Unchanged)
					this.EntityState = EntityState.Changed;
					
				OnColumnChanged(CatarticulosColumn.DescripcionMaria, entityData.DescripcionMaria);
				OnPropertyChanged("DescripcionMaria");
			}
		}
		
		///<summary>
		/// 
		///<para></para>
		///</summary>
		///<remarks>Maps to OBSERVACION1 NVARCHAR2(4000)</remarks>
		[DataObjectField(false, false, true, 4000)]
		[Description("")]
		[Bindable(true)]
		public virtual System.String Observacion1
		{
			// First of nine parallel observation columns, each nullable text of up to 4000
			// characters and following the identical setter pattern.
			get { return entityData.Observacion1; }	
			set
			{
				if (entityData.Observacion1 == value)
					return;
					
				OnPropertyChanging("Observacion1");				
				OnColumnChanging(CatarticulosColumn.Observacion1, entityData.Observacion1);
				entityData.Observacion1 = value;
				
				if (this.EntityState == EntityState.Unchanged)
					this.EntityState = EntityState.Changed;
					
				OnColumnChanged(CatarticulosColumn.Observacion1, entityData.Observacion1);
				OnPropertyChanged("Observacion1");
			}
		}
		
		///<summary>
		/// 
		///<para></para>
		///</summary>
		///<remarks>Maps to OBSERVACION2 NVARCHAR2(4000)</remarks>
		[DataObjectField(false, false, true, 4000)]
		[Description("")]
		[Bindable(true)]
		public virtual System.String Observacion2
		{
			get { return entityData.Observacion2; }	
			set
			{
				if (entityData.Observacion2 == value)
					return;
					
				OnPropertyChanging("Observacion2");				
				OnColumnChanging(CatarticulosColumn.Observacion2, entityData.Observacion2);
				entityData.Observacion2 = value;
				
				if (this.EntityState == EntityState.Unchanged)
					this.EntityState = EntityState.Changed;
					
				OnColumnChanged(CatarticulosColumn.Observacion2, entityData.Observacion2);
				OnPropertyChanged("Observacion2");
			}
		}
		
		///<summary>
		/// 
		///<para></para>
		///</summary>
		///<remarks>Maps to OBSERVACION3 NVARCHAR2(4000)</remarks>
		[DataObjectField(false, false, true, 4000)]
		[Description("")]
		[Bindable(true)]
		public virtual System.String Observacion3
		{
			get { return entityData.Observacion3; }	
			set
			{
				if (entityData.Observacion3 == value)
					return;
					
				OnPropertyChanging("Observacion3");				
				OnColumnChanging(CatarticulosColumn.Observacion3, entityData.Observacion3);
				entityData.Observacion3 = value;
				
				if (this.EntityState == EntityState.Unchanged)
					this.EntityState = EntityState.Changed;
					
				OnColumnChanged(CatarticulosColumn.Observacion3, entityData.Observacion3);
				OnPropertyChanged("Observacion3");
			}
		}
		
		///<summary>
		/// 
		///<para></para>
		///</summary>
		///<remarks>Maps to OBSERVACION4 NVARCHAR2(4000)</remarks>
		[DataObjectField(false, false, true, 4000)]
		[Description("")]
		[Bindable(true)]
		public virtual System.String Observacion4
		{
			get { return entityData.Observacion4; }	
			set
			{
				if (entityData.Observacion4 == value)
					return;
					
				OnPropertyChanging("Observacion4");				
				OnColumnChanging(CatarticulosColumn.Observacion4, entityData.Observacion4);
				entityData.Observacion4 = value;
				
				if (this.EntityState == EntityState.Unchanged)
					this.EntityState = EntityState.Changed;
					
				OnColumnChanged(CatarticulosColumn.Observacion4, entityData.Observacion4);
				OnPropertyChanged("Observacion4");
			}
		}
		
		///<summary>
		/// 
		///<para></para>
		///</summary>
		///<remarks>Maps to OBSERVACION5 NVARCHAR2(4000)</remarks>
		[DataObjectField(false, false, true, 4000)]
		[Description("")]
		[Bindable(true)]
		public virtual System.String Observacion5
		{
			get { return entityData.Observacion5; }	
			set
			{
				if (entityData.Observacion5 == value)
					return;
					
				OnPropertyChanging("Observacion5");				
				OnColumnChanging(CatarticulosColumn.Observacion5, entityData.Observacion5);
				entityData.Observacion5 = value;
				
				if (this.EntityState == EntityState.Unchanged)
					this.EntityState = EntityState.Changed;
					
				OnColumnChanged(CatarticulosColumn.Observacion5, entityData.Observacion5);
				OnPropertyChanged("Observacion5");
			}
		}
		
		///<summary>
		/// 
		///<para></para>
		///</summary>
		///<remarks>Maps to OBSERVACION6 NVARCHAR2(4000)</remarks>
		[DataObjectField(false, false, true, 4000)]
		[Description("")]
		[Bindable(true)]
		public virtual System.String Observacion6
		{
			get { return entityData.Observacion6; }	
			set
			{
				if (entityData.Observacion6 == value)
					return;
					
				OnPropertyChanging("Observacion6");				
				OnColumnChanging(CatarticulosColumn.Observacion6, entityData.Observacion6);
				entityData.Observacion6 = value;
				
				if (this.EntityState == EntityState.Unchanged)
					this.EntityState = EntityState.Changed;
					
				OnColumnChanged(CatarticulosColumn.Observacion6, entityData.Observacion6);
				OnPropertyChanged("Observacion6");
			}
		}
		
		///<summary>
		/// 
		///<para></para>
		///</summary>
		///<remarks>Maps to OBSERVACION7 NVARCHAR2(4000)</remarks>
		[DataObjectField(false, false, true, 4000)]
		[Description("")]
		[Bindable(true)]
		public virtual System.String Observacion7
		{
			get { return entityData.Observacion7; }	
			set
			{
				if (entityData.Observacion7 == value)
					return;
					
				OnPropertyChanging("Observacion7");				
				OnColumnChanging(CatarticulosColumn.Observacion7, entityData.Observacion7);
				entityData.Observacion7 = value;
				
				if (this.EntityState == EntityState.Unchanged)
					this.EntityState = EntityState.Changed;
					
				OnColumnChanged(CatarticulosColumn.Observacion7, entityData.Observacion7);
				OnPropertyChanged("Observacion7");
			}
		}
		
		///<summary>
		/// 
		///<para></para>
		///</summary>
		///<remarks>Maps to OBSERVACION8 NVARCHAR2(4000)</remarks>
		[DataObjectField(false, false, true, 4000)]
		[Description("")]
		[Bindable(true)]
		public virtual System.String Observacion8
		{
			get { return entityData.Observacion8; }	
			set
			{
				if (entityData.Observacion8 == value)
					return;
					
				OnPropertyChanging("Observacion8");				
				OnColumnChanging(CatarticulosColumn.Observacion8, entityData.Observacion8);
				entityData.Observacion8 = value;
				
				if (this.EntityState == EntityState.Unchanged)
					this.EntityState = EntityState.Changed;
					
				OnColumnChanged(CatarticulosColumn.Observacion8, entityData.Observacion8);
				OnPropertyChanged("Observacion8");
			}
		}
		
		///<summary>
		/// 
		///<para></para>
		///</summary>
		///<remarks>Maps to OBSERVACION9 NVARCHAR2(4000)</remarks>
		[DataObjectField(false, false, true, 4000)]
		[Description("")]
		[Bindable(true)]
		public virtual System.String Observacion9
		{
			// Last observation column and the last of the 46 data columns. Adding or removing a
			// column means updating every parallel list in this class: both constructors,
			// CreateCatarticulos, AddValidationRules, TableColumns, Copy, IsPropertyChanged,
			// HasDataChanged, GetOriginalEntity, GetHashCode, ValueEquals, ToString and both data
			// Clone methods.
			get { return entityData.Observacion9; }	
			set
			{
				if (entityData.Observacion9 == value)
					return;
					
				OnPropertyChanging("Observacion9");				
				OnColumnChanging(CatarticulosColumn.Observacion9, entityData.Observacion9);
				entityData.Observacion9 = value;
				
				if (this.EntityState == EntityState.Unchanged)
					this.EntityState = EntityState.Changed;
					
				OnColumnChanged(CatarticulosColumn.Observacion9, entityData.Observacion9);
				OnPropertyChanged("Observacion9");
			}
		}
		
		#endregion

		#region Validation Rules

		/// <summary>
		/// Tells the ValidationRules engine which property-validations to apply.
		/// </summary>
		protected override void AddValidationRules()
		{
			// Only IdCatalogo and Idarticulo get NotNull. Every other string gets only a maximum
			// length, and the double and date columns get no rule at all. Each limit repeats the
			// length in that property's DataObjectField attribute.
			ValidationRules.AddRule(CommonRules.NotNull, new ValidationRuleArgs("IdCatalogo", "Id Catalogo"));
			// Each length rule takes the property name, a display name and the limit. The property
			// name must match the member exactly for the rule to apply to it.
			ValidationRules.AddRule(CommonRules.StringMaxLength, new CommonRules.MaxLengthRuleArgs("IdCatalogo", "Id Catalogo", 20));
			ValidationRules.AddRule(CommonRules.NotNull, new ValidationRuleArgs("Idarticulo", "Idarticulo"));
			ValidationRules.AddRule(CommonRules.StringMaxLength, new CommonRules.MaxLengthRuleArgs("Idarticulo", "Idarticulo", 80));
			ValidationRules.AddRule(CommonRules.StringMaxLength, new CommonRules.MaxLengthRuleArgs("Ncm", "Ncm", 15));
			ValidationRules.AddRule(CommonRules.StringMaxLength, new CommonRules.MaxLengthRuleArgs("IdUnidad", "Id Unidad", 2));
			ValidationRules.AddRule(CommonRules.StringMaxLength, new CommonRules.MaxLengthRuleArgs("Estadistica", "Estadistica", 2));
			ValidationRules.AddRule(CommonRules.StringMaxLength, new CommonRules.MaxLengthRuleArgs("IdPais", "Id Pais", 3));
			ValidationRules.AddRule(CommonRules.StringMaxLength, new CommonRules.MaxLengthRuleArgs("EstadoMerc", "Estado Merc", 1));
			ValidationRules.AddRule(CommonRules.StringMaxLength, new CommonRules.MaxLengthRuleArgs("Sufijos", "Sufijos", 255));
			ValidationRules.AddRule(CommonRules.StringMaxLength, new CommonRules.MaxLengthRuleArgs("Descripcion", "Descripcion", 4000));
			ValidationRules.AddRule(CommonRules.StringMaxLength, new CommonRules.MaxLengthRuleArgs("Biendeuso", "Biendeuso", 1));
			ValidationRules.AddRule(CommonRules.StringMaxLength, new CommonRules.MaxLengthRuleArgs("Codprorrateo", "Codprorrateo", 30));
			ValidationRules.AddRule(CommonRules.StringMaxLength, new CommonRules.MaxLengthRuleArgs("Insumostemp", "Insumostemp", 20));
			ValidationRules.AddRule(CommonRules.StringMaxLength, new CommonRules.MaxLengthRuleArgs("Insumosacons", "Insumosacons", 20));
			ValidationRules.AddRule(CommonRules.StringMaxLength, new CommonRules.MaxLengthRuleArgs("Cancelaciones", "Cancelaciones", 20));
			ValidationRules.AddRule(CommonRules.StringMaxLength, new CommonRules.MaxLengthRuleArgs("CancCantidad", "Canc Cantidad", 10));
			ValidationRules.AddRule(CommonRules.StringMaxLength, new CommonRules.MaxLengthRuleArgs("Cancnroitem", "Cancnroitem", 15));
			ValidationRules.AddRule(CommonRules.StringMaxLength, new CommonRules.MaxLengthRuleArgs("Cancnrosubitem", "Cancnrosubitem", 15));
			ValidationRules.AddRule(CommonRules.StringMaxLength, new CommonRules.MaxLengthRuleArgs("Deresp", "Deresp", 50));
			ValidationRules.AddRule(CommonRules.StringMaxLength, new CommonRules.MaxLengthRuleArgs("Valorderesp", "Valorderesp", 50));
			ValidationRules.AddRule(CommonRules.StringMaxLength, new CommonRules.MaxLengthRuleArgs("Lapi", "Lapi", 1));
			ValidationRules.AddRule(CommonRules.StringMaxLength, new CommonRules.MaxLengthRuleArgs("Itfiller", "Itfiller", 15));
			ValidationRules.AddRule(CommonRules.StringMaxLength, new CommonRules.MaxLengthRuleArgs("Otros", "Otros", 1000));
			ValidationRules.AddRule(CommonRules.StringMaxLength, new CommonRules.MaxLengthRuleArgs("Codigoean", "Codigoean", 14));
			ValidationRules.AddRule(CommonRules.StringMaxLength, new CommonRules.MaxLengthRuleArgs("OnccaCategoria", "Oncca Categoria", 7));
			ValidationRules.AddRule(CommonRules.StringMaxLength, new CommonRules.MaxLengthRuleArgs("OnccaCortes", "Oncca Cortes", 7));
			ValidationRules.AddRule(CommonRules.StringMaxLength, new CommonRules.MaxLengthRuleArgs("Usuario", "Usuario", 200));
			ValidationRules.AddRule(CommonRules.StringMaxLength, new CommonRules.MaxLengthRuleArgs("Estado", "Estado", 20));
			ValidationRules.AddRule(CommonRules.StringMaxLength, new CommonRules.MaxLengthRuleArgs("Idpaisproc", "Idpaisproc", 4));
			ValidationRules.AddRule(CommonRules.StringMaxLength, new CommonRules.MaxLengthRuleArgs("Naladisa", "Naladisa", 10));
			// Display names put a space before inner capitals, as in Descripcion Maria, while
			// single-word names simply repeat the property name.
			ValidationRules.AddRule(CommonRules.StringMaxLength, new CommonRules.MaxLengthRuleArgs("DescripcionMaria", "Descripcion Maria", 400));
			ValidationRules.AddRule(CommonRules.StringMaxLength, new CommonRules.MaxLengthRuleArgs("Observacion1", "Observacion1", 4000));
			ValidationRules.AddRule(CommonRules.StringMaxLength, new CommonRules.MaxLengthRuleArgs("Observacion2", "Observacion2", 4000));
			ValidationRules.AddRule(CommonRules.StringMaxLength, new CommonRules.MaxLengthRuleArgs("Observacion3", "Observacion3", 4000));
			ValidationRules.AddRule(CommonRules.StringMaxLength, new CommonRules.MaxLengthRuleArgs("Observacion4", "Observacion4", 4000));
			ValidationRules.AddRule(CommonRules.StringMaxLength, new CommonRules.MaxLengthRuleArgs("Observacion5", "Observacion5", 4000));
			ValidationRules.AddRule(CommonRules.StringMaxLength, new CommonRules.MaxLengthRuleArgs("Observacion6", "Observacion6", 4000));
			ValidationRules.AddRule(CommonRules.StringMaxLength, new CommonRules.MaxLengthRuleArgs("Observacion7", "Observacion7", 4000));
			ValidationRules.AddRule(CommonRules.StringMaxLength, new CommonRules.MaxLengthRuleArgs("Observacion8", "Observacion8", 4000));
			ValidationRules.AddRule(CommonRules.StringMaxLength, new CommonRules.MaxLengthRuleArgs("Observacion9", "Observacion9", 4000));
			
		}
		
		#endregion		

		#region Methods				
		/// <summary>
		/// Returns the name of the corresponding table in the DataBase.
		/// </summary>
		[XmlIgnore]
		[Browsable(false)]
		public override string TableName
		{
			// Returns a fixed literal, so it is the same for every instance and every state.
			get { return "catarticulos"; }
		}

		/// <summary>
		/// Returns an Array of column as strings.
		/// </summary>
		[XmlIgnore]
		[Browsable(false)]
		public override string[] TableColumns
		{
			get
			{
				// Builds a fresh 46-element array on each read, so a caller may change the result
				// without affecting later reads. The order follows the property order, and the
				// casing is the database's own, which differs from the property names, for example
				// IDARTICULO and Descripcion_Maria.
				string[] columns = new string[46];
				columns[0] = "IdCatalogo";
				columns[1] = "IDARTICULO";
				columns[2] = "ncm";
				columns[3] = "IdUnidad";
				columns[4] = "Cantidad";
				columns[5] = "Preciounitario";
				columns[6] = "Estadistica";
				columns[7] = "valorrelacionestadistica";
				columns[8] = "IdPais";
				columns[9] = "EstadoMerc";
				columns[10] = "Sufijos";
				columns[11] = "descripcion";
				columns[12] = "Biendeuso";
				columns[13] = "codprorrateo";
				columns[14] = "insumostemp";
				columns[15] = "insumosacons";
				columns[16] = "cancelaciones";
				columns[17] = "cancCantidad";
				columns[18] = "cancnroitem";
				columns[19] = "cancnrosubitem";
				columns[20] = "deresp";
				columns[21] = "valorderesp";
				columns[22] = "lapi";
				columns[23] = "KGNETO";
				columns[24] = "FOB";
				columns[25] = "ITFILLER";
				columns[26] = "otros";
				columns[27] = "codigoean";
				columns[28] = "ArtKgUnitario";
				columns[29] = "ONCCACategoria";
				columns[30] = "ONCCACortes";
				columns[31] = "usuario";
				columns[32] = "fecha";
				columns[33] = "estado";
				columns[34] = "idpaisproc";
				columns[35] = "naladisa";
				columns[36] = "Descripcion_Maria";
				columns[37] = "observacion1";
				columns[38] = "observacion2";
				columns[39] = "observacion3";
				columns[40] = "observacion4";
				columns[41] = "observacion5";
				columns[42] = "observacion6";
				columns[43] = "observacion7";
				columns[44] = "observacion8";
				columns[45] = "observacion9";

				return columns;
			}
		}
		
		
		

	   	
		#region CancelAddNew
		/// <summary>
		/// Occurs when cancel add new.
		/// </summary>
		public event Privenex.ZaltanoAvisos.Entities.CatarticulosBase.CancelAddNewEventHandler CancelAddNew
		{
			// Subscribers are stored in onCancelAddNew and are raised only when OnCancelAddNew is
			// called.
			add { onCancelAddNew += value; }
			remove { onCancelAddNew -= value; }
		}

		/// <summary>
		/// Raises the CancelAddNew event.
		/// </summary>
		public void OnCancelAddNew()
		{
			// Nothing is raised while SuppressEntityEvents is true, the same rule the column
			// events follow.
			if (!SuppressEntityEvents)
			{
				if (onCancelAddNew != null)
					onCancelAddNew(this, System.EventArgs.Empty);
			}
		}	
		#endregion // CancelAddNew
	
		// System.ComponentModel.IEditableObject Interface Section		
		void IEditableObject.BeginEdit() 
		{
			// A second BeginEdit inside an open edit does nothing, so the backup stays as it was
			// when the first call was made.
			if( !inTxn ) 
			{
				// Clone copies every field plus EntityState, so CancelEdit can restore the state
				// as well as the values.
				this.backupData = entityData.Clone() as CatarticulosEntityData;
				this.inTxn = true;
			}
		}

		/// <summary>
		/// Swaps the backup back in as a whole. No setters run, so no column or property events
		/// fire for the restored values, and a call with no open edit does nothing.
		/// </summary>
		void IEditableObject.CancelEdit()
		{
			if( inTxn ) 
			{
				this.entityData = this.backupData;
				this.backupData = null;
				this.inTxn = false;

				// remove the added binding child if it is canceled
				if (bindingIsNew && (parentCollection != null))
				{
					// A row that data binding added and then cancelled is also taken out of its
					// owning list. bindingIsNew comes from the base class.
					this.parentCollection.Remove(this as Catarticulos);
				}

			}
		}

		/// <summary>
		/// Commits the binding edit by dropping the backup and, if the entity is dirty, updating
		/// its state. A call with no open edit does nothing.
		/// </summary>
		void IEditableObject.EndEdit() 
		{
			if( inTxn ) 
			{
				// end both edit modes
				this.backupData = null;

				// once ended, all Added entities clear out the Added state
				if (this.IsDirty)
				{
					// A row added through binding becomes Added on commit. Otherwise Unchanged
					// becomes Changed, and Added or other states are kept.
					if (this.bindingIsNew)
					{
						this.EntityState = EntityState.Added;
						this.bindingIsNew = false;
					}
					else if (this.EntityState == EntityState.Unchanged)
					{
						this.EntityState = EntityState.Changed;
					}
				} 

				// Cleared even when IsDirty was false. A new binding row committed without changes
				// is therefore no longer treated as new, and a later CancelEdit will not remove it
				// from the list.
				this.bindingIsNew = false;
				this.inTxn = false;
			}
		}
		
		/// <summary>
		/// Typed as object for the base class. The setter keeps the value only when it is a
		/// TList&lt;Catarticulos&gt; and stores null for any other type.
		/// </summary>
		[XmlIgnore]
		[Browsable(false)]
		public override object ParentCollection
		{
			get
			{
				return this.parentCollection;
			}
			set
			{
				this.parentCollection = value as TList<Catarticulos>;
			}
		}
	
		/// <summary>
		/// Called from OnColumnChanged after each set. The collection is told only when events are
		/// on and no binding edit is open, so changes made during an open edit are not forwarded
		/// here.
		/// </summary>
		private void OnEntityChanged()
		{
			if (!SuppressEntityEvents)
			{
				if (!inTxn && parentCollection != null)
				{
					parentCollection.EntityChanged(this as Catarticulos);
				}
			}
		}
		
		/// <summary>
		/// Protected copy method. Used to copy this instance to a new instance.
		/// </summary> 
		/// <param name="existingCopies">Current dictionary of copied objects.</param>
		/// <returns>A copy of the current Catarticulos</returns>
		protected virtual Catarticulos Copy(IDictionary existingCopies)
		{
			// A null dictionary is replaced with a new Hashtable, so the public overloads can pass
			// null.
			if (existingCopies == null)
				existingCopies = new Hashtable();
			
			Catarticulos copy = new Catarticulos();
			
			// Registers the pair before copying. Hashtable.Add throws ArgumentException when this
			// instance is already a key, so a dictionary passed in must not already map it.
			existingCopies.Add(this, copy);
			{
				// Events are suppressed on the copy, so its setters fire no handlers and do not
				// call OnEntityChanged while the fields are being filled.
				copy.SuppressEntityEvents = true;
				copy.IdCatalogo = this.IdCatalogo;
				copy.OriginalIdCatalogo = this.OriginalIdCatalogo;
				copy.Idarticulo = this.Idarticulo;
				copy.OriginalIdarticulo = this.OriginalIdarticulo;
				copy.Ncm = this.Ncm;
				copy.IdUnidad = this.IdUnidad;
				copy.Cantidad = this.Cantidad;
				copy.Preciounitario = this.Preciounitario;
				copy.Estadistica = this.Estadistica;
				copy.Valorrelacionestadistica = this.Valorrelacionestadistica;
				copy.IdPais = this.IdPais;
				copy.EstadoMerc = this.EstadoMerc;
				copy.Sufijos = this.Sufijos;
				copy.Descripcion = this.Descripcion;
				copy.Biendeuso = this.Biendeuso;
				copy.Codprorrateo = this.Codprorrateo;
				copy.Insumostemp = this.Insumostemp;
				copy.Insumosacons = this.Insumosacons;
				copy.Cancelaciones = this.Cancelaciones;
				copy.CancCantidad = this.CancCantidad;
				copy.Cancnroitem = this.Cancnroitem;
				copy.Cancnrosubitem = this.Cancnrosubitem;
				copy.Deresp = this.Deresp;
				copy.Valorderesp = this.Valorderesp;
				copy.Lapi = this.Lapi;
				copy.Kgneto = this.Kgneto;
				copy.Fob = this.Fob;
				copy.Itfiller = this.Itfiller;
				copy.Otros = this.Otros;
				copy.Codigoean = this.Codigoean;
				copy.ArtKgUnitario = this.ArtKgUnitario;
				copy.OnccaCategoria = this.OnccaCategoria;
				copy.OnccaCortes = this.OnccaCortes;
				copy.Usuario = this.Usuario;
				copy.Fecha = this.Fecha;
				copy.Estado = this.Estado;
				copy.Idpaisproc = this.Idpaisproc;
				copy.Naladisa = this.Naladisa;
				copy.DescripcionMaria = this.DescripcionMaria;
				copy.Observacion1 = this.Observacion1;
				copy.Observacion2 = this.Observacion2;
				copy.Observacion3 = this.Observacion3;
				copy.Observacion4 = this.Observacion4;
				copy.Observacion5 = this.Observacion5;
				copy.Observacion6 = this.Observacion6;
				copy.Observacion7 = this.Observacion7;
				copy.Observacion8 = this.Observacion8;
				copy.Observacion9 = this.Observacion9;
				// EntityState is set last because the setters above could otherwise move an
				// Unchanged state to Changed, so the result carries exactly the source's state.
				// _originalData is not copied, so HasDataChanged on the copy reports true until
				// AcceptChanges runs on it.
				copy.EntityState = this.EntityState;
				// Turns events back on so the copy behaves normally once returned.
				copy.SuppressEntityEvents = false;
			}
			return copy;
		}
		
		/// <summary>
		/// Creates a new <see cref="Catarticulos"/> instance.
		/// </summary>
		/// <returns></returns>
		public virtual Catarticulos Copy()
		{
			// Starts a new dictionary through the null path of Copy(IDictionary), so a standalone
			// call cannot collide with earlier copies.
			return this.Copy(null);
		}
		
		///<summary>
		/// Returns a copy of the current <see cref="Catarticulos"/> instance.
		///</summary>
		///<returns>A shallow copy of the current <see cref="Catarticulos"/> instance.</returns>
		public object Clone()
		{
			// Same as Copy() but typed as object for ICloneable. The copied fields are strings and
			// value types, so the result shares no mutable data with this instance.
			return this.Copy(null);
		}

		///<summary>
		/// Returns a copy of the current <see cref="Catarticulos"/> instance.
		///</summary>
		///<returns>A shallow copy of the current <see cref="Catarticulos"/> instance.</returns>
		public object Clone(IDictionary existingCopies)
		{
			// Lets a caller cloning a larger object graph pass one map to every entity. That map
			// must not already contain this instance.
			return this.Copy(existingCopies);
		}

		/// <summary>
		/// Returns a copy of the object; calls ICloneable.Clone if available, otherwise throws an exception.
		/// </summary>
		/// <param name="x"></param>
		/// <returns></returns>
		public static object MakeCopyOf(object x)
		{
			// Null in gives null out, and any object that does not implement ICloneable throws
			// NotSupportedException.
			if (x == null)
				return null;
				
			if (x is ICloneable)
				return ((ICloneable)x).Clone();
			else
				throw new NotSupportedException("Object Does Not Implement the ICloneable Interface.");
		}
		
		/// <summary>
		/// Returns a copy of the object; calls ICloneableEx.Clone(IDictionary) if available, throws an exception if passed something that 
		/// does not implement ICloneableEx, but implements ICloneable, calls then ICloneable.Clone.
		/// </summary>
		/// <param name="x"></param>
		/// <param name="existingCopies">Current dictionary of copied objects.</param>
		/// <returns></returns>
		public static object MakeCopyOf(object x, IDictionary existingCopies)
		{
			if (x == null)
				return null;
			
			// ICloneableEx is checked first so the shared dictionary is used where possible.
			// Objects that are only ICloneable are cloned without it, and anything else throws
			// NotSupportedException.
			if (x is ICloneableEx)
				return ((ICloneableEx)x).Clone(existingCopies);
			else if (x is ICloneable)
				return ((ICloneable)x).Clone();
			else
				throw new NotSupportedException("Object Does Not Implement the ICloneable or IClonableEx Interface.");
		}

		/// <summary>
		/// Returns a copy of the current <see cref="Catarticulos"/> instance.
		/// </summary>
		/// <returns></returns>
		public virtual Catarticulos DeepCopy()
		{
			// Delegates to EntityHelper.Clone; how deep that copy goes is defined there.
			return EntityHelper.Clone<Catarticulos>(this as Catarticulos);
		}
		
		/// <summary>
		/// Works on two levels. CancelEdit first undoes any open binding edit, then entityData is
		/// rebuilt from the AcceptChanges snapshot, or replaced by empty data in the Added state
		/// when there is none. The restored values arrive without setter events.
		/// </summary>
		public override void CancelChanges()
		{
			// undo changes on the entity level
			((IEditableObject)this).CancelEdit();

			// undo changes on the _originalData level
			entityData = null;
			// The snapshot is cloned rather than shared, so later edits cannot change
			// _originalData.
			if (_originalData != null)
			{
				entityData = _originalData.Clone() as CatarticulosEntityData;
			}
			else
			{
				entityData = new CatarticulosEntityData();	
			}			
		}


		/// <summary>
		/// Accepts the changes made to this object.
		/// </summary>		
		public override void AcceptChanges()
		{
			// Runs the base logic first, then snapshots. Because the clone carries EntityState,
			// the snapshot holds whatever state the base call leaves behind, and later edits do
			// not reach it.
			base.AcceptChanges();
			_originalData = null;
			_originalData = entityData.Clone() as CatarticulosEntityData;
		}
		
		/// <summary>
		/// Determines whether the specifed column has been changed/modified since it was last retrieved or persisted.
		/// </summary>
		/// <param name="column">The column to check.</param>
		/// <returns>Returns true it the specified column is dirty, false if not.</returns>		
		public bool IsPropertyChanged(CatarticulosColumn column)
		{
			if (_originalData == null)
			{
				return true;
			}
			// Each case uses string or lifted nullable comparison, so null against null is
			// unchanged and null against a value is changed. An enum value without a case returns
			// false.
			switch(column)
			{
				case CatarticulosColumn.IdCatalogo:
					// Each case compares the current value with the snapshot from the last
					// AcceptChanges; before the first one every column counts as changed.
					return entityData.IdCatalogo != _originalData.IdCatalogo;
				case CatarticulosColumn.Idarticulo:
					return entityData.Idarticulo != _originalData.Idarticulo;
				case CatarticulosColumn.Ncm:
					return entityData.Ncm != _originalData.Ncm;
				case CatarticulosColumn.IdUnidad:
					return entityData.IdUnidad != _originalData.IdUnidad;
				case CatarticulosColumn.Cantidad:
					return entityData.Cantidad != _originalData.Cantidad;
				case CatarticulosColumn.Preciounitario:
					return entityData.Preciounitario != _originalData.Preciounitario;
				case CatarticulosColumn.Estadistica:
					return entityData.Estadistica != _originalData.Estadistica;
				case CatarticulosColumn.Valorrelacionestadistica:
					return entityData.Valorrelacionestadistica != _originalData.Valorrelacionestadistica;
				case CatarticulosColumn.IdPais:
					return entityData.IdPais != _originalData.IdPais;
				case CatarticulosColumn.EstadoMerc:
					return entityData.EstadoMerc != _originalData.EstadoMerc;
				case CatarticulosColumn.Sufijos:
					return entityData.Sufijos != _originalData.Sufijos;
				case CatarticulosColumn.Descripcion:
					return entityData.Descripcion != _originalData.Descripcion;
				case CatarticulosColumn.Biendeuso:
					return entityData.Biendeuso != _originalData.Biendeuso;
				case CatarticulosColumn.Codprorrateo:
					return entityData.Codprorrateo != _originalData.Codprorrateo;
				case CatarticulosColumn.Insumostemp:
					return entityData.Insumostemp != _originalData.Insumostemp;
				case CatarticulosColumn.Insumosacons:
					return entityData.Insumosacons != _originalData.Insumosacons;
				case CatarticulosColumn.Cancelaciones:
					return entityData.Cancelaciones != _originalData.Cancelaciones;
				case CatarticulosColumn.CancCantidad:
					return entityData.CancCantidad != _originalData.CancCantidad;
				case CatarticulosColumn.Cancnroitem:
					return entityData.Cancnroitem != _originalData.Cancnroitem;
				case CatarticulosColumn.Cancnrosubitem:
					return entityData.Cancnrosubitem != _originalData.Cancnrosubitem;
				case CatarticulosColumn.Deresp:
					return entityData.Deresp != _originalData.Deresp;
				case CatarticulosColumn.Valorderesp:
					return entityData.Valorderesp != _originalData.Valorderesp;
				case CatarticulosColumn.Lapi:
					return entityData.Lapi != _originalData.Lapi;
				case CatarticulosColumn.Kgneto:
					return entityData.Kgneto != _originalData.Kgneto;
				case CatarticulosColumn.Fob:
					return entityData.Fob != _originalData.Fob;
				case CatarticulosColumn.Itfiller:
					return entityData.Itfiller != _originalData.Itfiller;
				case CatarticulosColumn.Otros:
					return entityData.Otros != _originalData.Otros;
				case CatarticulosColumn.Codigoean:
					return entityData.Codigoean != _originalData.Codigoean;
				case CatarticulosColumn.ArtKgUnitario:
					return entityData.ArtKgUnitario != _originalData.ArtKgUnitario;
				case CatarticulosColumn.OnccaCategoria:
					return entityData.OnccaCategoria != _originalData.OnccaCategoria;
				case CatarticulosColumn.OnccaCortes:
					return entityData.OnccaCortes != _originalData.OnccaCortes;
				case CatarticulosColumn.Usuario:
					return entityData.Usuario != _originalData.Usuario;
				case CatarticulosColumn.Fecha:
					return entityData.Fecha != _originalData.Fecha;
				case CatarticulosColumn.Estado:
					return entityData.Estado != _originalData.Estado;
				case CatarticulosColumn.Idpaisproc:
					return entityData.Idpaisproc != _originalData.Idpaisproc;
				case CatarticulosColumn.Naladisa:
					return entityData.Naladisa != _originalData.Naladisa;
				case CatarticulosColumn.DescripcionMaria:
					return entityData.DescripcionMaria != _originalData.DescripcionMaria;
				case CatarticulosColumn.Observacion1:
					return entityData.Observacion1 != _originalData.Observacion1;
				case CatarticulosColumn.Observacion2:
					return entityData.Observacion2 != _originalData.Observacion2;
				case CatarticulosColumn.Observacion3:
					return entityData.Observacion3 != _originalData.Observacion3;
				case CatarticulosColumn.Observacion4:
					return entityData.Observacion4 != _originalData.Observacion4;
				case CatarticulosColumn.Observacion5:
					return entityData.Observacion5 != _originalData.Observacion5;
				case CatarticulosColumn.Observacion6:
					return entityData.Observacion6 != _originalData.Observacion6;
				case CatarticulosColumn.Observacion7:
					return entityData.Observacion7 != _originalData.Observacion7;
				case CatarticulosColumn.Observacion8:
					return entityData.Observacion8 != _originalData.Observacion8;
				case CatarticulosColumn.Observacion9:
					return entityData.Observacion9 != _originalData.Observacion9;
				default:
					return false;
			}
		}
		
		/// <summary>
		/// Determines whether the specifed column has been changed/modified since it was last retrieved or persisted.
		/// </summary>
		/// <param name="columnName">The name of the column to check.</param>
		/// <returns>Returns true it the specified column is dirty, false if not.</returns>
		public override bool IsPropertyChanged(string columnName)
		{
			// Converts the name to a CatarticulosColumn through EntityHelper.GetEnumValue, then
			// uses the switch above. What happens for a name with no matching member depends on
			// that helper.
			return IsPropertyChanged(EntityHelper.GetEnumValue<CatarticulosColumn>(columnName));
		}
		
		/// <summary>
		/// Determines whether this instance has been changed since it was last retrieved or persisted.
		/// </summary>		
		/// <returns>Returns true if the instance is dirty, false if not.</returns>
		public bool HasDataChanged()
		{
			// The || short-circuits, so once one column differs, the rest are not compared.
			if (_originalData == null)
			{
				return true;
			}
			// Compares the same 46 columns as IsPropertyChanged, including both keys but not the
			// OriginalIdCatalogo and OriginalIdarticulo copies.
			bool isEntityChanged = false;
			
			isEntityChanged = isEntityChanged || entityData.IdCatalogo != _originalData.IdCatalogo;
			isEntityChanged = isEntityChanged || entityData.Idarticulo != _originalData.Idarticulo;
			isEntityChanged = isEntityChanged || entityData.Ncm != _originalData.Ncm;
			isEntityChanged = isEntityChanged || entityData.IdUnidad != _originalData.IdUnidad;
			isEntityChanged = isEntityChanged || entityData.Cantidad != _originalData.Cantidad;
			isEntityChanged = isEntityChanged || entityData.Preciounitario != _originalData.Preciounitario;
			isEntityChanged = isEntityChanged || entityData.Estadistica != _originalData.Estadistica;
			isEntityChanged = isEntityChanged || entityData.Valorrelacionestadistica != _originalData.Valorrelacionestadistica;
			isEntityChanged = isEntityChanged || entityData.IdPais != _originalData.IdPais;
			isEntityChanged = isEntityChanged || entityData.EstadoMerc != _originalData.EstadoMerc;
			isEntityChanged = isEntityChanged || entityData.Sufijos != _originalData.Sufijos;
			isEntityChanged = isEntityChanged || entityData.Descripcion != _originalData.Descripcion;
			isEntityChanged = isEntityChanged || entityData.Biendeuso != _originalData.Biendeuso;
			isEntityChanged = isEntityChanged || entityData.Codprorrateo != _originalData.Codprorrateo;
			isEntityChanged = isEntityChanged || entityData.Insumostemp != _originalData.Insumostemp;
			isEntityChanged = isEntityChanged || entityData.Insumosacons != _originalData.Insumosacons;
			isEntityChanged = isEntityChanged || entityData.Cancelaciones != _originalData.Cancelaciones;
			isEntityChanged = isEntityChanged || entityData.CancCantidad != _originalData.CancCantidad;
			isEntityChanged = isEntityChanged || entityData.Cancnroitem != _originalData.Cancnroitem;
			isEntityChanged = isEntityChanged || entityData.Cancnrosubitem != _originalData.Cancnrosubitem;
			isEntityChanged = isEntityChanged || entityData.Deresp != _originalData.Deresp;
			isEntityChanged = isEntityChanged || entityData.Valorderesp != _originalData.Valorderesp;
			isEntityChanged = isEntityChanged || entityData.Lapi != _originalData.Lapi;
			isEntityChanged = isEntityChanged || entityData.Kgneto != _originalData.Kgneto;
			isEntityChanged = isEntityChanged || entityData.Fob != _originalData.Fob;
			isEntityChanged = isEntityChanged || entityData.Itfiller != _originalData.Itfiller;
			isEntityChanged = isEntityChanged || entityData.Otros != _originalData.Otros;
			isEntityChanged = isEntityChanged || entityData.Codigoean != _originalData.Codigoean;
			isEntityChanged = isEntityChanged || entityData.ArtKgUnitario != _originalData.ArtKgUnitario;
			isEntityChanged = isEntityChanged || entityData.OnccaCategoria != _originalData.OnccaCategoria;
			isEntityChanged = isEntityChanged || entityData.OnccaCortes != _originalData.OnccaCortes;
			isEntityChanged = isEntityChanged || entityData.Usuario != _originalData.Usuario;
			isEntityChanged = isEntityChanged || entityData.Fecha != _originalData.Fecha;
			isEntityChanged = isEntityChanged || entityData.Estado != _originalData.Estado;
			isEntityChanged = isEntityChanged || entityData.Idpaisproc != _originalData.Idpaisproc;
			isEntityChanged = isEntityChanged || entityData.Naladisa != _originalData.Naladisa;
			isEntityChanged = isEntityChanged || entityData.DescripcionMaria != _originalData.DescripcionMaria;
			isEntityChanged = isEntityChanged || entityData.Observacion1 != _originalData.Observacion1;
			isEntityChanged = isEntityChanged || entityData.Observacion2 != _originalData.Observacion2;
			isEntityChanged = isEntityChanged || entityData.Observacion3 != _originalData.Observacion3;
			isEntityChanged = isEntityChanged || entityData.Observacion4 != _originalData.Observacion4;
			isEntityChanged = isEntityChanged || entityData.Observacion5 != _originalData.Observacion5;
			isEntityChanged = isEntityChanged || entityData.Observacion6 != _originalData.Observacion6;
			isEntityChanged = isEntityChanged || entityData.Observacion7 != _originalData.Observacion7;
			isEntityChanged = isEntityChanged || entityData.Observacion8 != _originalData.Observacion8;
			isEntityChanged = isEntityChanged || entityData.Observacion9 != _originalData.Observacion9;
			return isEntityChanged;
		}

		/// <summary>
		/// Gets the original Entity data object and all of its original property values.
		/// </summary>
		/// <returns></returns>
		public Catarticulos GetOriginalEntity()
		{
			// The snapshot becomes a new entity through CreateCatarticulos, so the result is
			// independent of both this instance and _originalData. Its setters run normally while
			// it is built.
			if (_originalData != null)
			{				
				return CreateCatarticulos(_originalData.IdCatalogo, _originalData.Idarticulo, _originalData.Ncm, _originalData.IdUnidad, _originalData.Cantidad, _originalData.Preciounitario, _originalData.Estadistica, _originalData.Valorrelacionestadistica, _originalData.IdPais, _originalData.EstadoMerc, _originalData.Sufijos, _originalData.Descripcion, _originalData.Biendeuso, _originalData.Codprorrateo, _originalData.Insumostemp, _originalData.Insumosacons, _originalData.Cancelaciones, _originalData.CancCantidad, _originalData.Cancnroitem, _originalData.Cancnrosubitem, _originalData.Deresp, _originalData.Valorderesp, _originalData.Lapi, _originalData.Kgneto, _originalData.Fob, _originalData.Itfiller, _originalData.Otros, _originalData.Codigoean, _originalData.ArtKgUnitario, _originalData.OnccaCategoria, _originalData.OnccaCortes, _originalData.Usuario, _originalData.Fecha, _originalData.Estado, _originalData.Idpaisproc, _originalData.Naladisa, _originalData.DescripcionMaria, _originalData.Observacion1, _originalData.Observacion2, _originalData.Observacion3, _originalData.Observacion4, _originalData.Observacion5, _originalData.Observacion6, _originalData.Observacion7, _originalData.Observacion8, _originalData.Observacion9);
			}

			// else we have no original version, so return the current version
			return (Catarticulos)this.Clone();
		}

		/// <summary>
		/// 
		/// </summary>
		/// <param name="Object1"></param>
		/// <returns></returns>
		public override bool Equals(object Object1)
		{
			// Null and DBNull.Value are unequal. Any CatarticulosBase, including a different
			// subclass, is compared field by field through ValueEquals, so object identity plays
			// no part.
			if (Object1 != null)
			{
				if (Object1 != DBNull.Value)
				{
					if(Object1 is CatarticulosBase)
					{
						return (ValueEquals(this, (CatarticulosBase)Object1));
					}
				}
			}
			

			return false;
		}
		
		/// <summary>
		/// 
		/// </summary>
		/// <returns></returns>
		public override int GetHashCode()
		{
			// XOR of per-field hashes over the same 46 fields that ValueEquals compares. Nulls
			// hash as the empty string, and non-string values hash through their ToString text.
			// IdCatalogo and Idarticulo are hashed directly, so both must be non-null or this
			// throws NullReferenceException. Any set changes the hash, so an instance should not
			// be mutated while it is a key in a hash-based collection.
			return (this.IdCatalogo.GetHashCode() ^ this.Idarticulo.GetHashCode() ^ (this.Ncm == null ? string.Empty : this.Ncm.ToString()).GetHashCode() ^ (this.IdUnidad == null ? string.Empty : this.IdUnidad.ToString()).GetHashCode() ^ (this.Cantidad == null ? string.Empty : this.Cantidad.ToString()).GetHashCode() ^ (this.Preciounitario == null ? string.Empty : this.Preciounitario.ToString()).GetHashCode() ^ (this.Estadistica == null ? string.Empty : this.Estadistica.ToString()).GetHashCode() ^ (this.Valorrelacionestadistica == null ? string.Empty : this.Valorrelacionestadistica.ToString()).GetHashCode() ^ (this.IdPais == null ? string.Empty : this.IdPais.ToString()).GetHashCode() ^ (this.EstadoMerc == null ? string.Empty : this.EstadoMerc.ToString()).GetHashCode() ^ (this.Sufijos == null ? string.Empty : this.Sufijos.ToString()).GetHashCode() ^ (this.Descripcion == null ? string.Empty : this.Descripcion.ToString()).GetHashCode() ^ (this.Biendeuso == null ? string.Empty : this.Biendeuso.ToString()).GetHashCode() ^ (this.Codprorrateo == null ? string.Empty : this.Codprorrateo.ToString()).GetHashCode() ^ (this.Insumostemp == null ? string.Empty : this.Insumostemp.ToString()).GetHashCode() ^ (this.Insumosacons == null ? string.Empty : this.Insumosacons.ToString()).GetHashCode() ^ (this.Cancelaciones == null ? string.Empty : this.Cancelaciones.ToString()).GetHashCode() ^ (this.CancCantidad == null ? string.Empty : this.CancCantidad.ToString()).GetHashCode() ^ (this.Cancnroitem == null ? string.Empty : this.Cancnroitem.ToString()).GetHashCode() ^ (this.Cancnrosubitem == null ? string.Empty : this.Cancnrosubitem.ToString()).GetHashCode() ^ (this.Deresp == null ? string.Empty : this.Deresp.ToString()).GetHashCode() ^ (this.Valorderesp == null ? string.Empty : this.Valorderesp.ToString()).GetHashCode() ^ (this.Lapi == null ? string.Empty : this.Lapi.ToString()).GetHashCode() ^ (this.Kgneto == null ? string.Empty : this.Kgneto.ToString()).GetHashCode() ^ (this.Fob == null ? string.Empty : this.Fob.ToString()).GetHashCode() ^ (this.Itfiller == null ? string.Empty : this.Itfiller.ToString()).GetHashCode() ^ (this.Otros == null ? string.Empty : this.Otros.ToString()).GetHashCode() ^ (this.Codigoean == null ? string.Empty : this.Codigoean.ToString()).GetHashCode() ^ (this.ArtKgUnitario == null ? string.Empty : this.ArtKgUnitario.ToString()).GetHashCode() ^ (this.OnccaCategoria == null ? string.Empty : this.OnccaCategoria.ToString()).GetHashCode() ^ (this.OnccaCortes == null ? string.Empty : this.OnccaCortes.ToString()).GetHashCode() ^ (this.Usuario == null ? string.Empty : this.Usuario.ToString()).GetHashCode() ^ (this.Fecha == null ? string.Empty : this.Fecha.ToString()).GetHashCode() ^ (this.Estado == null ? string.Empty : this.Estado.ToString()).GetHashCode() ^ (this.Idpaisproc == null ? string.Empty : this.Idpaisproc.ToString()).GetHashCode() ^ (this.Naladisa == null ? string.Empty : this.Naladisa.ToString()).GetHashCode() ^ (this.DescripcionMaria == null ? string.Empty : this.DescripcionMaria.ToString()).GetHashCode() ^ (this.Observacion1 == null ? string.Empty : this.Observacion1.ToString()).GetHashCode() ^ (this.Observacion2 == null ? string.Empty : this.Observacion2.ToString()).GetHashCode() ^ (this.Observacion3 == null ? string.Empty : this.Observacion3.ToString()).GetHashCode() ^ (this.Observacion4 == null ? string.Empty : this.Observacion4.ToString()).GetHashCode() ^ (this.Observacion5 == null ? string.Empty : this.Observacion5.ToString()).GetHashCode() ^ (this.Observacion6 == null ? string.Empty : this.Observacion6.ToString()).GetHashCode() ^ (this.Observacion7 == null ? string.Empty : this.Observacion7.ToString()).GetHashCode() ^ (this.Observacion8 == null ? string.Empty : this.Observacion8.ToString()).GetHashCode() ^ (this.Observacion9 == null ? string.Empty : this.Observacion9.ToString()).GetHashCode());
		}

		/// <summary>
		/// Compare current instance with another one of the same type.
		/// </summary>
		/// <param name="toObject"></param>
		/// <returns></returns>
		public virtual bool Equals(CatarticulosBase toObject)
		{
			// A null argument is unequal here, while ValueEquals itself treats two nulls as equal.
			if (toObject == null)
				return false;
			
			return (ValueEquals(this, toObject));
		}

		/// <summary>
		/// Static method to compare two instances.
		/// </summary>
		/// <param name="Object1"></param>
		/// <param name="Object2"></param>
		/// <returns></returns>
		public static bool ValueEquals(CatarticulosBase Object1, CatarticulosBase Object2)
		{
			// Two nulls count as equal and exactly one null as unequal. Past this point both
			// arguments are non-null.
			if ((Object1 == null) && (Object2 == null))
				return true;
			else if ((Object1 == null) ^ (Object2 == null))
				return false;
			
			// Every field is checked even after a mismatch. The flag only ever goes from true to
			// false, so the result is true only when all 46 fields match.
			bool equal = true;			
			// Key fields use string != directly, which already treats null as equal to null and
			// compares contents otherwise.
			if (Object1.IdCatalogo != Object2.IdCatalogo)
			{
				equal = false;
			}
			
			if (Object1.Idarticulo != Object2.Idarticulo)
			{
				equal = false;
			}
			
			// Three-way pattern used for every nullable field. When both are present their values
			// are compared, exactly one null is a mismatch, and two nulls leave the flag alone.
			// For example, Ncm null on both sides keeps equal true, while null against an empty
			// string sets it false.
			if(Object1.Ncm != null && Object2.Ncm != null)
			{
				if (Object1.Ncm != Object2.Ncm)
				{
					equal = false;
				}
			}
			else if((Object1.Ncm == null) ^ (Object2.Ncm == null))
			{
				equal = false;
			}
			
			if(Object1.IdUnidad != null && Object2.IdUnidad != null)
			{
				if (Object1.IdUnidad != Object2.IdUnidad)
				{
					equal = false;
				}
			}
			else if((Object1.IdUnidad == null) ^ (Object2.IdUnidad == null))
			{
				equal = false;
			}
			
			// Same pattern with lifted double comparison: 1.5 against 1.5 passes, null against 1.5
			// fails, and null against null passes.
			if((Object1.Cantidad != null) && (Object2.Cantidad != null))
			{
				if (Object1.Cantidad != Object2.Cantidad)
				{
					equal = false;
				}
			}
			else if((Object1.Cantidad == null) ^ (Object2.Cantidad == null))
			{
				equal = false;
			}
			
			if((Object1.Preciounitario != null) && (Object2.Preciounitario != null))
			{
				if (Object1.Preciounitario != Object2.Preciounitario)
				{
					equal = false;
				}
			}
			else if((Object1.Preciounitario == null) ^ (Object2.Preciounitario == null))
			{
				equal = false;
			}
			
			if(Object1.Estadistica != null && Object2.Estadistica != null)
			{
				if (Object1.Estadistica != Object2.Estadistica)
				{
					equal = false;
				}
			}
			else if((Object1.Estadistica == null) ^ (Object2.Estadistica == null))
			{
				equal = false;
			}
			
			if((Object1.Valorrelacionestadistica != null) && (Object2.Valorrelacionestadistica != null))
			{
				if (Object1.Valorrelacionestadistica != Object2.Valorrelacionestadistica)
				{
					equal = false;
				}
			}
			else if((Object1.Valorrelacionestadistica == null) ^ (Object2.Valorrelacionestadistica == null))
			{
				equal = false;
			}
			
			if(Object1.IdPais != null && Object2.IdPais != null)
			{
				if (Object1.IdPais != Object2.IdPais)
				{
					equal = false;
				}
			}
			else if((Object1.IdPais == null) ^ (Object2.IdPais == null))
			{
				equal = false;
			}
			
			if(Object1.EstadoMerc != null && Object2.EstadoMerc != null)
			{
				if (Object1.EstadoMerc != Object2.EstadoMerc)
				{
					equal = false;
				}
			}
			else if((Object1.EstadoMerc == null) ^ (Object2.EstadoMerc == null))
			{
				equal = false;
			}
			
			if(Object1.Sufijos != null && Object2.Sufijos != null)
			{
				if (Object1.Sufijos != Object2.Sufijos)
				{
					equal = false;
				}
			}
			else if((Object1.Sufijos == null) ^ (Object2.Sufijos == null))
			{
				equal = false;
			}
			
			if(Object1.Descripcion != null && Object2.Descripcion != null)
			{
				if (Object1.Descripcion != Object2.Descripcion)
				{
					equal = false;
				}
			}
			else if((Object1.Descripcion == null) ^ (Object2.Descripcion == null))
			{
				equal = false;
			}
			
			if(Object1.Biendeuso != null && Object2.Biendeuso != null)
			{
				if (Object1.Biendeuso != Object2.Biendeuso)
				{
					equal = false;
				}
			}
			else if((Object1.Biendeuso == null) ^ (Object2.Biendeuso == null))
			{
				equal = false;
			}
			
			if(Object1.Codprorrateo != null && Object2.Codprorrateo != null)
			{
				if (Object1.Codprorrateo != Object2.Codprorrateo)
				{
					equal = false;
				}
			}
			else if((Object1.Codprorrateo == null) ^ (Object2.Codprorrateo == null))
			{
				equal = false;
			}
			
			if(Object1.Insumostemp != null && Object2.Insumostemp != null)
			{
				if (Object1.Insumostemp != Object2.Insumostemp)
				{
					equal = false;
				}
			}
			else if((Object1.Insumostemp == null) ^ (Object2.Insumostemp == null))
			{
				equal = false;
			}
			
			if(Object1.Insumosacons != null && Object2.Insumosacons != null)
			{
				if (Object1.Insumosacons != Object2.Insumosacons)
				{
					equal = false;
				}
			}
			else if((Object1.Insumosacons == null) ^ (Object2.Insumosacons == null))
			{
				equal = false;
			}
			
			if(Object1.Cancelaciones != null && Object2.Cancelaciones != null)
			{
				if (Object1.Cancelaciones != Object2.Cancelaciones)
				{
					equal = false;
				}
			}
			else if((Object1.Cancelaciones == null) ^ (Object2.Cancelaciones == null))
			{
				equal = false;
			}
			
			if(Object1.CancCantidad != null && Object2.CancCantidad != null)
			{
				if (Object1.CancCantidad != Object2.CancCantidad)
				{
					equal = false;
				}
			}
			else if((Object1.CancCantidad == null) ^ (Object2.CancCantidad == null))
			{
				equal = false;
			}
			
			if(Object1.Cancnroitem != null && Object2.Cancnroitem != null)
			{
				if (Object1.Cancnroitem != Object2.Cancnroitem)
				{
					equal = false;
				}
			}
			else if((Object1.Cancnroitem == null) ^ (Object2.Cancnroitem == null))
			{
				equal = false;
			}
			
			if(Object1.Cancnrosubitem != null && Object2.Cancnrosubitem != null)
			{
				if (Object1.Cancnrosubitem != Object2.Cancnrosubitem)
				{
					equal = false;
				}
			}
			else if((Object1.Cancnrosubitem == null) ^ (Object2.Cancnrosubitem == null))
			{
				equal = false;
			}
			
			if(Object1.Deresp != null && Object2.Deresp != null)
			{
				if (Object1.Deresp != Object2.Deresp)
				{
					equal = false;
				}
			}
			else if((Object1.Deresp == null) ^ (Object2.Deresp == null))
			{
				equal = false;
			}
			
			if(Object1.Valorderesp != null && Object2.Valorderesp != null)
			{
				if (Object1.Valorderesp != Object2.Valorderesp)
				{
					equal = false;
				}
			}
			else if((Object1.Valorderesp == null) ^ (Object2.Valorderesp == null))
			{
				equal = false;
			}
			
			if(Object1.Lapi != null && Object2.Lapi != null)
			{
				if (Object1.Lapi != Object2.Lapi)
				{
					equal = false;
				}
			}
			else if((Object1.Lapi == null) ^ (Object2.Lapi == null))
			{
				equal = false;
			}
			
			if((Object1.Kgneto != null) && (Object2.Kgneto != null))
			{
				if (Object1.Kgneto != Object2.Kgneto)
				{
					equal = false;
				}
			}
			else if((Object1.Kgneto == null) ^ (Object2.Kgneto == null))
			{
				equal = false;
			}
			
			if((Object1.Fob != null) && (Object2.Fob != null))
			{
				if (Object1.Fob != Object2.Fob)
				{
					equal = false;
				}
			}
			else if((Object1.Fob == null) ^ (Object2.Fob == null))
			{
				equal = false;
			}
			
			if(Object1.Itfiller != null && Object2.Itfiller != null)
			{
				if (Object1.Itfiller != Object2.Itfiller)
				{
					equal = false;
				}
			}
			else if((Object1.Itfiller == null) ^ (Object2.Itfiller == null))
			{
				equal = false;
			}
			
			if(Object1.Otros != null && Object2.Otros != null)
			{
				if (Object1.Otros != Object2.Otros)
				{
					equal = false;
				}
			}
			else if((Object1.Otros == null) ^ (Object2.Otros == null))
			{
				equal = false;
			}
			
			if(Object1.Codigoean != null && Object2.Codigoean != null)
			{
				if (Object1.Codigoean != Object2.Codigoean)
				{
					equal = false;
				}
			}
			else if((Object1.Codigoean == null) ^ (Object2.Codigoean == null))
			{
				equal = false;
			}
			
			if((Object1.ArtKgUnitario != null) && (Object2.ArtKgUnitario != null))
			{
				if (Object1.ArtKgUnitario != Object2.ArtKgUnitario)
				{
					equal = false;
				}
			}
			else if((Object1.ArtKgUnitario == null) ^ (Object2.ArtKgUnitario == null))
			{
				equal = false;
			}
			
			if(Object1.OnccaCategoria != null && Object2.OnccaCategoria != null)
			{
				if (Object1.OnccaCategoria != Object2.OnccaCategoria)
				{
					equal = false;
				}
			}
			else if((Object1.OnccaCategoria == null) ^ (Object2.OnccaCategoria == null))
			{
				equal = false;
			}
			
			if(Object1.OnccaCortes != null && Object2.OnccaCortes != null)
			{
				if (Object1.OnccaCortes != Object2.OnccaCortes)
				{
					equal = false;
				}
			}
			else if((Object1.OnccaCortes == null) ^ (Object2.OnccaCortes == null))
			{
				equal = false;
			}
			
			if(Object1.Usuario != null && Object2.Usuario != null)
			{
				if (Object1.Usuario != Object2.Usuario)
				{
					equal = false;
				}
			}
			else if((Object1.Usuario == null) ^ (Object2.Usuario == null))
			{
				equal = false;
			}
			
			// DateTime equality compares ticks and ignores Kind, so a local and a UTC value with
			// the same ticks are treated as equal here.
			if((Object1.Fecha != null) && (Object2.Fecha != null))
			{
				if (Object1.Fecha != Object2.Fecha)
				{
					equal = false;
				}
			}
			else if((Object1.Fecha == null) ^ (Object2.Fecha == null))
			{
				equal = false;
			}
			
			if(Object1.Estado != null && Object2.Estado != null)
			{
				if (Object1.Estado != Object2.Estado)
				{
					equal = false;
				}
			}
			else if((Object1.Estado == null) ^ (Object2.Estado == null))
			{
				equal = false;
			}
			
			if(Object1.Idpaisproc != null && Object2.Idpaisproc != null)
			{
				if (Object1.Idpaisproc != Object2.Idpaisproc)
				{
					equal = false;
				}
			}
			else if((Object1.Idpaisproc == null) ^ (Object2.Idpaisproc == null))
			{
				equal = false;
			}
			
			if(Object1.Naladisa != null && Object2.Naladisa != null)
			{
				if (Object1.Naladisa != Object2.Naladisa)
				{
					equal = false;
				}
			}
			else if((Object1.Naladisa == null) ^ (Object2.Naladisa == null))
			{
				equal = false;
			}
			
			if(Object1.DescripcionMaria != null && Object2.DescripcionMaria != null)
			{
				if (Object1.DescripcionMaria != Object2.DescripcionMaria)
				{
					equal = false;
				}
			}
			else if((Object1.DescripcionMaria == null) ^ (Object2.DescripcionMaria == null))
			{
				equal = false;
			}
			
			if(Object1.Observacion1 != null && Object2.Observacion1 != null)
			{
				if (Object1.Observacion1 != Object2.Observacion1)
				{
					equal = false;
				}
			}
			else if((Object1.Observacion1 == null) ^ (Object2.Observacion1 == null))
			{
				equal = false;
			}
			
			if(Object1.Observacion2 != null && Object2.Observacion2 != null)
			{
				if (Object1.Observacion2 != Object2.Observacion2)
				{
					equal = false;
				}
			}
			else if((Object1.Observacion2 == null) ^ (Object2.Observacion2 == null))
			{
				equal = false;
			}
			
			if(Object1.Observacion3 != null && Object2.Observacion3 != null)
			{
				if (Object1.Observacion3 != Object2.Observacion3)
				{
					equal = false;
				}
			}
			else if((Object1.Observacion3 == null) ^ (Object2.Observacion3 == null))
			{
				equal = false;
			}
			
			if(Object1.Observacion4 != null && Object2.Observacion4 != null)
			{
				if (Object1.Observacion4 != Object2.Observacion4)
				{
					equal = false;
				}
			}
			else if((Object1.Observacion4 == null) ^ (Object2.Observacion4 == null))
			{
				equal = false;
			}
			
			if(Object1.Observacion5 != null && Object2.Observacion5 != null)
			{
				if (Object1.Observacion5 != Object2.Observacion5)
				{
					equal = false;
				}
			}
			else if((Object1.Observacion5 == null) ^ (Object2.Observacion5 == null))
			{
				equal = false;
			}
			
			if(Object1.Observacion6 != null && Object2.Observacion6 != null)
			{
				if (Object1.Observacion6 != Object2.Observacion6)
				{
					equal = false;
				}
			}
			else if((Object1.Observacion6 == null) ^ (Object2.Observacion6 == null))
			{
				equal = false;
			}
			
			if(Object1.Observacion7 != null && Object2.Observacion7 != null)
			{
				if (Object1.Observacion7 != Object2.Observacion7)
				{
					equal = false;
				}
			}
			else if((Object1.Observacion7 == null) ^ (Object2.Observacion7 == null))
			{
				equal = false;
			}
			
			if(Object1.Observacion8 != null && Object2.Observacion8 != null)
			{
				if (Object1.Observacion8 != Object2.Observacion8)
				{
					equal = false;
				}
			}
			else if((Object1.Observacion8 == null) ^ (Object2.Observacion8 == null))
			{
				equal = false;
			}
			
			if(Object1.Observacion9 != null && Object2.Observacion9 != null)
			{
				if (Object1.Observacion9 != Object2.Observacion9)
				{
					equal = false;
				}
			}
			else if((Object1.Observacion9 == null) ^ (Object2.Observacion9 == null))
			{
				equal = false;
			}
			
			return equal;
		}
		    	   
		#endregion
		#region IDisposable Members
		
		#region Disposed Event handler
		/// <summary>
		/// Handler field for the Disposed event. Like the column event fields, it is NonSerialized.
		/// </summary>
		[NonSerialized]
		private EventHandler onDisposed;
		
		#region ISite Members

		/// <summary>
		/// 
		/// </summary>
		[XmlIgnore, Browsable(false), SoapIgnore]
		public System.ComponentModel.ISite Site {

			// Plain storage for IComponent, with no validation or side effects on set.
			get { return this._site; }
			set { this._site = value; }
		}
		#endregion
		    	   
		/// <summary>
		/// 
		/// </summary>
		public event EventHandler Disposed
		{
			add { onDisposed += value; }
			remove { onDisposed -= value; }
		}
		#endregion // Disposed Event
		    
		/// <summary>
		/// 
		/// </summary>
		public virtual void Dispose()
		{
		    // Detaches from the owning list before raising Disposed, then suppresses finalization.
		    // The data, snapshots and other event handlers are left in place, so properties can
		    // still be read after disposal.
		    this.parentCollection = null;
		    this.Dispose(true);
		    GC.SuppressFinalize(this);
		}
		
		/// <summary>
		/// 
		/// </summary>
		/// <param name="disposing"></param>
		protected virtual void Dispose(bool disposing)
		{
			// Only the disposing path raises Disposed; a call with false does nothing.
			if (disposing)
			{
			if (onDisposed != null) onDisposed(this, EventArgs.Empty);
			}
		}
		#endregion
		
		#region Fields Collection Class

		/// <summary>
		/// 
		/// </summary>
		[Serializable]
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected internal class CatarticulosEntityData : ICloneable, ICloneableEx
		{
			/// <summary>
			/// The two key fields and their Original copies sit side by side, and both Clone
			/// methods copy all four.
			/// </summary>
			public System.String IdCatalogo;
			public System.String OriginalIdCatalogo;
			public System.String Idarticulo;
			public System.String OriginalIdarticulo;
			public System.String Ncm;
			public System.String IdUnidad;
			/// <summary>
			/// Nullable numeric and date fields are initialised to null explicitly, which is the
			/// same as their default.
			/// </summary>
			public System.Double? Cantidad = null;
			public System.Double? Preciounitario = null;
			public System.String Estadistica;
			public System.Double? Valorrelacionestadistica = null;
			public System.String IdPais;
			public System.String EstadoMerc;
			public System.String Sufijos;
			public System.String Descripcion;
			public System.String Biendeuso;
			public System.String Codprorrateo;
			public System.String Insumostemp;
			public System.String Insumosacons;
			public System.String Cancelaciones;
			public System.String CancCantidad;
			public System.String Cancnroitem;
			public System.String Cancnrosubitem;
			public System.String Deresp;
			public System.String Valorderesp;
			public System.String Lapi;
			public System.Double? Kgneto = null;
			public System.Double? Fob = null;
			public System.String Itfiller;
			public System.String Otros;
			public System.String Codigoean;
			public System.Double? ArtKgUnitario = null;
			public System.String OnccaCategoria;
			public System.String OnccaCortes;
			public System.String Usuario;
			public System.DateTime? Fecha = null;
			public System.String Estado;
			public System.String Idpaisproc;
			public System.String Naladisa;
			public System.String DescripcionMaria;
			public System.String Observacion1;
			public System.String Observacion2;
			public System.String Observacion3;
			public System.String Observacion4;
			public System.String Observacion5;
			public System.String Observacion6;
			public System.String Observacion7;
			public System.String Observacion8;
			public System.String Observacion9;
				/// <summary>
				/// New data objects start in the Added state. A freshly constructed entity, and one
				/// reset by CancelChanges without a snapshot, therefore reports Added.
				/// </summary>
				private EntityState currentEntityState = EntityState.Added;
			
		#region ICloneable Members
		///<summary>
		/// Creates a new <see cref="CatarticulosEntityData"/> instance.
		///</summary>
		public CatarticulosEntityData()
		{
		}

		///<summary>
		/// Returns a copy of the Entity.
		///</summary>
		public object Clone()
		{   
			// Copies every field including EntityState. Strings are immutable and the nullables
			// are copied by value, so the copy shares nothing that later edits could change. This
			// is what BeginEdit and AcceptChanges rely on for their snapshots.
			CatarticulosEntityData _tmp = new CatarticulosEntityData();
			_tmp.IdCatalogo = this.IdCatalogo;
			_tmp.OriginalIdCatalogo = this.OriginalIdCatalogo;
			_tmp.Idarticulo = this.Idarticulo;
			_tmp.OriginalIdarticulo = this.OriginalIdarticulo;
			_tmp.Ncm = this.Ncm;
			_tmp.IdUnidad = this.IdUnidad;
			_tmp.Cantidad = this.Cantidad;
			_tmp.Preciounitario = this.Preciounitario;
			_tmp.Estadistica = this.Estadistica;
			_tmp.Valorrelacionestadistica = this.Valorrelacionestadistica;
			_tmp.IdPais = this.IdPais;
			_tmp.EstadoMerc = this.EstadoMerc;
			_tmp.Sufijos = this.Sufijos;
			_tmp.Descripcion = this.Descripcion;
			_tmp.Biendeuso = this.Biendeuso;
			_tmp.Codprorrateo = this.Codprorrateo;
			_tmp.Insumostemp = this.Insumostemp;
			_tmp.Insumosacons = this.Insumosacons;
			_tmp.Cancelaciones = this.Cancelaciones;
			_tmp.CancCantidad = this.CancCantidad;
			_tmp.Cancnroitem = this.Cancnroitem;
			_tmp.Cancnrosubitem = this.Cancnrosubitem;
			_tmp.Deresp = this.Deresp;
			_tmp.Valorderesp = this.Valorderesp;
			_tmp.Lapi = this.Lapi;
			_tmp.Kgneto = this.Kgneto;
			_tmp.Fob = this.Fob;
			_tmp.Itfiller = this.Itfiller;
			_tmp.Otros = this.Otros;
			_tmp.Codigoean = this.Codigoean;
			_tmp.ArtKgUnitario = this.ArtKgUnitario;
			_tmp.OnccaCategoria = this.OnccaCategoria;
			_tmp.OnccaCortes = this.OnccaCortes;
			_tmp.Usuario = this.Usuario;
			_tmp.Fecha = this.Fecha;
			_tmp.Estado = this.Estado;
			_tmp.Idpaisproc = this.Idpaisproc;
			_tmp.Naladisa = this.Naladisa;
			_tmp.DescripcionMaria = this.DescripcionMaria;
			_tmp.Observacion1 = this.Observacion1;
			_tmp.Observacion2 = this.Observacion2;
			_tmp.Observacion3 = this.Observacion3;
			_tmp.Observacion4 = this.Observacion4;
			_tmp.Observacion5 = this.Observacion5;
			_tmp.Observacion6 = this.Observacion6;
			_tmp.Observacion7 = this.Observacion7;
			_tmp.Observacion8 = this.Observacion8;
			_tmp.Observacion9 = this.Observacion9;
			_tmp.EntityState = this.EntityState;
			return _tmp;
		}
		
		///<summary>
		/// Returns a copy of the Entity.
		///</summary>
		public object Clone(IDictionary existingCopies)
		{
			// Builds the same copy as Clone(). All fields are strings or value types, so there are
			// no nested objects to look up in the dictionary.
			if (existingCopies == null)
			{
				existingCopies = new Hashtable();
			}
			CatarticulosEntityData _tmp = new CatarticulosEntityData();
			_tmp.IdCatalogo = this.IdCatalogo;
			_tmp.OriginalIdCatalogo = this.OriginalIdCatalogo;
			_tmp.Idarticulo = this.Idarticulo;
			_tmp.OriginalIdarticulo = this.OriginalIdarticulo;
			_tmp.Ncm = this.Ncm;
			_tmp.IdUnidad = this.IdUnidad;
			_tmp.Cantidad = this.Cantidad;
			_tmp.Preciounitario = this.Preciounitario;
			_tmp.Estadistica = this.Estadistica;
			_tmp.Valorrelacionestadistica = this.Valorrelacionestadistica;
			_tmp.IdPais = this.IdPais;
			_tmp.EstadoMerc = this.EstadoMerc;
			_tmp.Sufijos = this.Sufijos;
			_tmp.Descripcion = this.Descripcion;
			_tmp.Biendeuso = this.Biendeuso;
			_tmp.Codprorrateo = this.Codprorrateo;
			_tmp.Insumostemp = this.Insumostemp;
			_tmp.Insumosacons = this.Insumosacons;
			_tmp.Cancelaciones = this.Cancelaciones;
			_tmp.CancCantidad = this.CancCantidad;
			_tmp.Cancnroitem = this.Cancnroitem;
			_tmp.Cancnrosubitem = this.Cancnrosubitem;
			_tmp.Deresp = this.Deresp;
			_tmp.Valorderesp = this.Valorderesp;
			_tmp.Lapi = this.Lapi;
			_tmp.Kgneto = this.Kgneto;
			_tmp.Fob = this.Fob;
			_tmp.Itfiller = this.Itfiller;
			_tmp.Otros = this.Otros;
			_tmp.Codigoean = this.Codigoean;
			_tmp.ArtKgUnitario = this.ArtKgUnitario;
			_tmp.OnccaCategoria = this.OnccaCategoria;
			_tmp.OnccaCortes = this.OnccaCortes;
			_tmp.Usuario = this.Usuario;
			_tmp.Fecha = this.Fecha;
			_tmp.Estado = this.Estado;
			_tmp.Idpaisproc = this.Idpaisproc;
			_tmp.Naladisa = this.Naladisa;
			_tmp.DescripcionMaria = this.DescripcionMaria;
			_tmp.Observacion1 = this.Observacion1;
			_tmp.Observacion2 = this.Observacion2;
			_tmp.Observacion3 = this.Observacion3;
			_tmp.Observacion4 = this.Observacion4;
			_tmp.Observacion5 = this.Observacion5;
			_tmp.Observacion6 = this.Observacion6;
			_tmp.Observacion7 = this.Observacion7;
			_tmp.Observacion8 = this.Observacion8;
			_tmp.Observacion9 = this.Observacion9;
			_tmp.EntityState = this.EntityState;
			return _tmp;
		}

		/// <summary>
		/// Gets or sets the entity state.
		/// </summary>
		/// <value>The state of the entity.</value>
		[XmlIgnore, Browsable(false)]
		public EntityState EntityState
		{
			// This is the storage behind the entity's EntityState override, so the state travels
			// with whichever data object is currently in use.
			get { return this.currentEntityState; }
			set { this.currentEntityState = value; }
		}
		#endregion ICloneable Members
		}
		#endregion
		
		#region EntityTrackingKey Property
		/// <summary>
		/// Gets the Entity Tracking Key for this instance.
		/// </summary>
		/// <value>The Entity tracking key.</value>
		[XmlIgnore]
		public virtual CatarticulosKey EntityId
		{
			get
			{
				// Created on first read from this entity. The key setters read it, so setting
				// IdCatalogo or Idarticulo brings it into existence.
				if (this._entityId == null)
				{
					this._entityId = new CatarticulosKey(this);
				}

				return this._entityId;
			}
			set
			{
				// A non-null key assigned from outside is pointed back at this entity before being
				// stored. Null clears it, and the next read then creates a fresh key.
				if (value != null)
				{
					value.Entity = this;
				}
				this._entityId = value;
			}
		}
		#endregion
		
		#region IPersistentEntity members
		/// <summary>
		/// Gets or sets the entity action.
		/// </summary>
		/// <value>The entity action.</value>
		[XmlIgnore, Browsable(false)]
		public override EntityState EntityState
		{
			// Reads and writes the state inside entityData, so replacing entityData in CancelEdit
			// or CancelChanges changes the state along with the values.
			get { return this.entityData.EntityState; }
			set { this.entityData.EntityState = value; }
		}

		/// <summary>
		/// Gets the unique entity identifier.
		/// </summary>
		/// <value>The entity tracking key.</value>
		[XmlIgnore]
		public override string EntityTrackingKey
		{
			get
			{
				// Built once from the type name and both key values joined by vertical bars, for
				// example Catarticulos|A1|X-9 for IdCatalogo A1 and Idarticulo X-9. It is then
				// cached, so later key changes leave it as it was. Both keys must be non-null when
				// it is first built.
				if (this.entityTrackingKey == null)
				{
					this.entityTrackingKey = new StringBuilder("Catarticulos")
						.Append("|").Append( this.IdCatalogo.ToString() )
						.Append("|").Append( this.Idarticulo.ToString() ).ToString();
				}

				return this.entityTrackingKey;
			}
			set
			{
			    // A null assignment is ignored, so this setter cannot clear the cached key.
			    if (value != null)
			        this.entityTrackingKey = value;
			}
		}

		/// <summary>
		/// 
		/// </summary>
		private CatarticulosKey _entityId;
		#endregion

		#region Value Properties

		/// <summary>
		/// 
		/// </summary>
		/// <returns></returns>
		public override string ToString()
		{
			// Placeholders 0 to 45 are the column values, 46 is Environment.NewLine, 47 is the
			// runtime type printed first, and 48 adds an error line only when Error is non-empty.
			// Null fields print as empty strings. The invariant culture applies to the outer
			// format, but the doubles and the date were already turned into text by their own
			// ToString.
			return string.Format(System.Globalization.CultureInfo.InvariantCulture, @"{47}{46}- IdCatalogo: {0}{46}- Idarticulo: {1}{46}- Ncm: {2}{46}- IdUnidad: {3}{46}- Cantidad: {4}{46}- Preciounitario: {5}{46}- Estadistica: {6}{46}- Valorrelacionestadistica: {7}{46}- IdPais: {8}{46}- EstadoMerc: {9}{46}- Sufijos: {10}{46}- Descripcion: {11}{46}- Biendeuso: {12}{46}- Codprorrateo: {13}{46}- Insumostemp: {14}{46}- Insumosacons: {15}{46}- Cancelaciones: {16}{46}- CancCantidad: {17}{46}- Cancnroitem: {18}{46}- Cancnrosubitem: {19}{46}- Deresp: {20}{46}- Valorderesp: {21}{46}- Lapi: {22}{46}- Kgneto: {23}{46}- Fob: {24}{46}- Itfiller: {25}{46}- Otros: {26}{46}- Codigoean: {27}{46}- ArtKgUnitario: {28}{46}- OnccaCategoria: {29}{46}- OnccaCortes: {30}{46}- Usuario: {31}{46}- Fecha: {32}{46}- Estado: {33}{46}- Idpaisproc: {34}{46}- Naladisa: {35}{46}- DescripcionMaria: {36}{46}- Observacion1: {37}{46}- Observacion2: {38}{46}- Observacion3: {39}{46}- Observacion4: {40}{46}- Observacion5: {41}{46}- Observacion6: {42}{46}- Observacion7: {43}{46}- Observacion8: {44}{46}- Observacion9: {45}{46}{48}", 
				this.IdCatalogo,
				this.Idarticulo,
				this.Ncm == null ? string.Empty : this.Ncm.ToString(),
				this.IdUnidad == null ? string.Empty : this.IdUnidad.ToString(),
				this.Cantidad == null ? string.Empty : this.Cantidad.ToString(),
				this.Preciounitario == null ? string.Empty : this.Preciounitario.ToString(),
				this.Estadistica == null ? string.Empty : this.Estadistica.ToString(),
				this.Valorrelacionestadistica == null ? string.Empty : this.Valorrelacionestadistica.ToString(),
				this.IdPais == null ? string.Empty : this.IdPais.ToString(),
				this.EstadoMerc == null ? string.Empty : this.EstadoMerc.ToString(),
				this.Sufijos == null ? string.Empty : this.Sufijos.ToString(),
				this.Descripcion == null ? string.Empty : this.Descripcion.ToString(),
				this.Biendeuso == null ? string.Empty : this.Biendeuso.ToString(),
				this.Codprorrateo == null ? string.Empty : this.Codprorrateo.ToString(),
				this.Insumostemp == null ? string.Empty : this.Insumostemp.ToString(),
				this.Insumosacons == null ? string.Empty : this.Insumosacons.ToString(),
				this.Cancelaciones == null ? string.Empty : this.Cancelaciones.ToString(),
				this.CancCantidad == null ? string.Empty : this.CancCantidad.ToString(),
				this.Cancnroitem == null ? string.Empty : this.Cancnroitem.ToString(),
				this.Cancnrosubitem == null ? string.Empty : this.Cancnrosubitem.ToString(),
				this.Deresp == null ? string.Empty : this.Deresp.ToString(),
				this.Valorderesp == null ? string.Empty : this.Valorderesp.ToString(),
				this.Lapi == null ? string.Empty : this.Lapi.ToString(),
				this.Kgneto == null ? string.Empty : this.Kgneto.ToString(),
				this.Fob == null ? string.Empty : this.Fob.ToString(),
				this.Itfiller == null ? string.Empty : this.Itfiller.ToString(),
				this.Otros == null ? string.Empty : this.Otros.ToString(),
				this.Codigoean == null ? string.Empty : this.Codigoean.ToString(),
				this.ArtKgUnitario == null ? string.Empty : this.ArtKgUnitario.ToString(),
				this.OnccaCategoria == null ? string.Empty : this.OnccaCategoria.ToString(),
				this.OnccaCortes == null ? string.Empty : this.OnccaCortes.ToString(),
				this.Usuario == null ? string.Empty : this.Usuario.ToString(),
				this.Fecha == null ? string.Empty : this.Fecha.ToString(),
				this.Estado == null ? string.Empty : this.Estado.ToString(),
				this.Idpaisproc == null ? string.Empty : this.Idpaisproc.ToString(),
				this.Naladisa == null ? string.Empty : this.Naladisa.ToString(),
				this.DescripcionMaria == null ? string.Empty : this.DescripcionMaria.ToString(),
				this.Observacion1 == null ? string.Empty : this.Observacion1.ToString(),
				this.Observacion2 == null ? string.Empty : this.Observacion2.ToString(),
				this.Observacion3 == null ? string.Empty : this.Observacion3.ToString(),
				this.Observacion4 == null ? string.Empty : this.Observacion4.ToString(),
				this.Observacion5 == null ? string.Empty : this.Observacion5.ToString(),
				this.Observacion6 == null ? string.Empty : this.Observacion6.ToString(),
				this.Observacion7 == null ? string.Empty : this.Observacion7.ToString(),
				this.Observacion8 == null ? string.Empty : this.Observacion8.ToString(),
				this.Observacion9 == null ? string.Empty : this.Observacion9.ToString(),
				Environment.NewLine,
				GetType(),
				(Error.Length == 0 ? string.Empty : string.Format("- Error: {0}\n", Error))
				);
		}
		#endregion
		
		#region Abstract Methods Implementation

		/// <summary>
		/// Raised when a column value is changing.
		/// </summary>
		/// <param name="column">The <see cref="Privenex.ZaltanoAvisos.Entities.CatarticulosColumn"/> that is changing value.</param>
		public virtual void OnColumnChanging(CatarticulosColumn column)
		{
			// Overloads without a value pass null, so handlers receive no value from these paths.
			OnColumnChanging(column, null);
		}
		
		/// <summary>
		/// Raised when a column value have changed.
		/// </summary>
		/// <param name="column">The <see cref="Privenex.ZaltanoAvisos.Entities.CatarticulosColumn"/> that have changed value.</param>
		public virtual void OnColumnChanged(CatarticulosColumn column)
		{
			// Passes null as the value but otherwise behaves like the two-argument form, including
			// the call to OnEntityChanged when events are on.
			OnColumnChanged(column, null);
		}
		
		/// <summary>
		/// Raised when a column value is changing.
		/// </summary>
		/// <param name="column">The <see cref="Privenex.ZaltanoAvisos.Entities.CatarticulosColumn"/> that is changing value.</param>
		/// <param name="value">Value.</param>
		public virtual void OnColumnChanging(CatarticulosColumn column, object value)
		{
			// The tracking check runs even when events are suppressed. A tracked entity that is
			// not Added stops being tracked on its first change when EntityManager is not set to
			// track changed entities, using the cached key field rather than the property.
			if (IsEntityTracked 
				&& this.EntityState != EntityState.Added 
				&& !EntityManager.TrackChangedEntities)
			{
				EntityManager.StopTracking(this.entityTrackingKey);
			}

			if(!this.SuppressEntityEvents)
			{
				// The delegate is copied to a local before the null check, so the delegate invoked
				// is the same one that was checked.
				CatarticulosEventHandler handler = this.onColumnChanging;
				if(handler != null)
					handler(this, new CatarticulosEventArgs(column, value));
			}					
		}
		
		/// <summary>
		/// Raised when a column value have changed.
		/// </summary>
		/// <param name="column">The <see cref="Privenex.ZaltanoAvisos.Entities.CatarticulosColumn"/> that have changed value.</param>
		/// <param name="value">Value.</param>
		public virtual void OnColumnChanged(CatarticulosColumn column, object value)
		{
			// Suppressing events also skips OnEntityChanged, so during Copy the parent collection
			// is told nothing.
			if(!this.SuppressEntityEvents)
			{
				CatarticulosEventHandler handler = this.onColumnChanged;
				if(handler != null)
					handler(this, new CatarticulosEventArgs(column, value));

				// Runs after the handlers, so subscribers see the change before the owning list is
				// told about it.
				OnEntityChanged();
			}			
		}
		#endregion
	}//End Class
}//End namespace
