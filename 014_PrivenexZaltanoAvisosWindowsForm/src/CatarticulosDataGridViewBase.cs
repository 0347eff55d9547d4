#region Using directives

using System;
using System.Data.Common;
using System.ComponentModel;
using System.Windows.Forms;
using Privenex.ZaltanoAvisos.Entities;
using Privenex.ZaltanoAvisos.Data;

#endregion


namespace Privenex.ZaltanoAvisos.Windows.Forms
{
	/// <summary>
	/// DataGridView used to display the collection of <see cref="Catarticulos"/> objects.
	/// </summary>
	[DesignerCategory("code")]
	public abstract partial class CatarticulosDataGridViewBase : System.Windows.Forms.UserControl
	{
		#region Events declaration
        
		/// <summary>
		/// Returns the EventArgs used for the <see cref="CurrentEntityChanged"/> event.
		/// </summary>
		public class CatarticulosDataGridViewEventArgs : System.EventArgs
		{
			private Privenex.ZaltanoAvisos.Entities.Catarticulos _Catarticulos;

			/// <summary>Gets or sets the Catarticulos.</summary>
			public Privenex.ZaltanoAvisos.Entities.Catarticulos Catarticulos
			{
				// This is a plain field accessor. The value is whatever OnCurrentEntityChanged
				// assigned, and may be null.
				get {return _Catarticulos;}
				set {_Catarticulos = value;}
			}
		}

		/// <summary>
		/// Occurs when the current <see cref="Catarticulos"/> object has change.
		/// </summary>
		public event EventHandler<CatarticulosDataGridViewEventArgs> CurrentEntityChanged;
        
		#endregion
		#region Variables declaration

		/// <summary>
		/// This holds the last value taken from the BindingSource's Current in the
		/// CurrentItemChanged handler. Both SelectedCatarticulos and the event arguments read it.
		/// </summary>
		private Catarticulos _currentCatarticulos;
		
		#endregion
		
		#region Properties

		/// <summary>
		/// Gets or sets the list of <see cref="Privenex.ZaltanoAvisos.Entities.Catarticulos"/> objects to manage.
		/// </summary>
		[Category("Data")]
		public TList<Catarticulos> CatarticulosList
		{
			get
			{
				// This returns the list last assigned, which may be null if none has been set.
				return _CatarticulosList;
			}
			set
			{
				_CatarticulosList = value;

				// Setting DataSource to null first makes the BindingSource rebind even when the
				// same list reference is assigned again, so changes to that list are picked up.
				uxCatarticulosBindingSource.DataSource = null;
				uxCatarticulosBindingSource.DataSource = value;

				// The grid is detached and reattached for the same reason, so it rebuilds its rows
				// from the freshly bound BindingSource.
				this.uxCatarticulosDataGridView.DataSource = null;
				this.uxCatarticulosDataGridView.DataSource = this.uxCatarticulosBindingSource;

				// Removing the handler before adding it keeps exactly one subscription, however
				// many times the list is assigned. Without the removal, each assignment would add
				// another handler and raise CurrentEntityChanged once more per change.
				this.uxCatarticulosBindingSource.CurrentItemChanged -= this.OnCatarticulosBindingSourceCurrentItemChanged;
				this.uxCatarticulosBindingSource.CurrentItemChanged += this.OnCatarticulosBindingSourceCurrentItemChanged;
			}
		}
		
		/// <summary>
		/// Event for the CatarticulosBindingSource CurrentItemChanged event.
		/// </summary>
		private void OnCatarticulosBindingSourceCurrentItemChanged(object sender, System.EventArgs e)
		{
			// `as` gives null when the BindingSource has no current item, such as an empty or null
			// list, or when the item is not a Catarticulos. The selection is then cleared rather
			// than left pointing at a stale article.
			this._currentCatarticulos = this.uxCatarticulosBindingSource.Current as Catarticulos;
			
			if (_currentCatarticulos != null)
			{
				// Validation runs on every change of current item and before listeners are
				// notified, so handlers see the article's validation state for its current values.
				_currentCatarticulos.Validate();
			}
			// This is raised even when the selection is null, so listeners can clear whatever they
			// show for the previous article.
			OnCurrentEntityChanged();
		}

		/// <summary>
		/// Gets the currently selected <see cref="Privenex.ZaltanoAvisos.Entities.Catarticulos"/> object.
		/// </summary>
		public Catarticulos SelectedCatarticulos
		{
			get
			{
				// This is null until the BindingSource first reports a current item, and again
				// whenever it has none.
				return _currentCatarticulos;
			}
		}

		/// <summary>
		/// Represents a value indicating whether the underlying <see cref="DataGridView"/> runs in virtual mode.
		/// </summary>
		/// <value><c>true</c> if the grid is in virtual mode; otherwise <c>false</c>. The default is <c>false</c>.</value>
		[Category(".netTiers")]
		public bool VirtualMode
		{
			// This forwards straight to the grid. While it is true, cell contents come from the
			// CellValueNeeded and CellValuePushed handlers below, which index CatarticulosList by
			// row.
			get { return uxCatarticulosDataGridView.VirtualMode; }
			set { uxCatarticulosDataGridView.VirtualMode = value; }
		}

		/// <summary>
		/// Represents a value indicating whether the user can add rows to the <see cref="CatarticulosDataGridView"/>.
		/// </summary>
		/// <value><c>true</c> if the user can add rows to the <see cref="DataGridView"/>; otherwise, <c>false</c>. The default is <c>true</c>.</value>
		[Category(".netTiers")]
		public bool AllowUserToAddRows
		{
			// The value is read from and written to the grid, so the control keeps no separate
			// copy that could disagree with the grid.
			get { return uxCatarticulosDataGridView.AllowUserToAddRows; }
			set { uxCatarticulosDataGridView.AllowUserToAddRows = value; }
		}

		/// <summary>
		/// Represents a value indicating whether the user can delete rows from the <see cref="CatarticulosDataGridView"/>.
		/// </summary>
		/// <value><c>true</c> if the user can delete rows from the <see cref="DataGridView"/>; otherwise, <c>false</c>. The default is <c>true</c>.</value>
		[Category(".netTiers")]
		public bool AllowUserToDeleteRows
		{
			get { return uxCatarticulosDataGridView.AllowUserToDeleteRows; }
			set { uxCatarticulosDataGridView.AllowUserToDeleteRows = value; }
		}

		/// <summary>
		/// Gets the underlying Windows Forms <see cref="DataGridView"/>.
		/// </summary>
		[Category(".netTiers")]
		public System.Windows.Forms.DataGridView DataGridView
		{
			// This exposes the inner grid itself, so callers can change its DataSource or handlers
			// and bypass the bookkeeping done in CatarticulosList's setter.
			get { return uxCatarticulosDataGridView; }
		}

		/// <summary>
		/// Gets the collection of <see cref="DataGridViewColumn"/> objects in the underlying DataGridView.
		/// </summary>
		/// <value>The columns.</value>
		[Category(".netTiers"),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public DataGridViewColumnCollection Columns
		{
			// This is visible to designer serialization, so column edits made on a derived control
			// in the designer are written into that control's own designer file.
			get { return uxCatarticulosDataGridView.Columns; }
		}
		
		#endregion

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			// The components container owns the BindingSource and ErrorProvider created in
			// InitializeComponent, so disposing it releases both. The grid is released through the
			// control's child collection by base.Dispose.
			if ( disposing && components != null )
			{
				components.Dispose();
			}
			base.Dispose( disposing );
		}
		
		#region Constructors

		/// <summary>
		/// Initializes a new instance of the <see cref="CatarticulosDataGridViewBase"/> class.
		/// </summary>
		public CatarticulosDataGridViewBase() : base()
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();
		}
		
		#endregion

        #region OnEntityChanged
    
		/// Raises the <see cref="CurrentEntityChanged"/> event.
		protected void OnCurrentEntityChanged()
		{
			// With no subscribers the delegate is null, so the arguments are only built when
			// someone is listening.
			if (this.CurrentEntityChanged != null)
			{
				CatarticulosDataGridViewEventArgs e = new CatarticulosDataGridViewEventArgs();
				// The event carries the same reference that SelectedCatarticulos returns, not a
				// copy. Changes a handler makes are made to the article in the list.
				e.Catarticulos = this._currentCatarticulos;
				this.CurrentEntityChanged(this, e);
			}
		}
		
		#region Private Members
		
		private TList<Catarticulos> _CatarticulosList;
		
		#endregion


		#region DataGridView Events
		
		/// <summary>
		/// Event for the uxCatarticulosDataGridView DataError event.
		/// </summary>
		protected void OnCatarticulosDataGridViewDataError(object sender, DataGridViewDataErrorEventArgs e)
		{
			// To avoid an exception
		}

		/// <summary>
		/// Event for the uxCatarticulosDataGridView CellValueNeeded event.
		/// </summary>
		protected void OnCatarticulosDataGridViewCellValueNeeded(object sender, DataGridViewCellValueEventArgs e)
		{
			// Columns are matched by their Name, so a column renamed in the designer falls through
			// to the default branch and shows no value. e.RowIndex is used directly as an index
			// into CatarticulosList. This requires grid row order to match list order, and every
			// requested row index to be below the list's Count.
			switch (uxCatarticulosDataGridView.Columns[e.ColumnIndex].Name)
			{
				// The grid raises CellValueNeeded only for cells whose value it does not get from
				// binding, which in practice means while VirtualMode is true.
				case "uxIdCatalogoDataGridViewColumn":
					// Catarticulos.IdCatalogo : Sets the value for IdCatalogo
					
					e.Value = this.CatarticulosList[e.RowIndex].IdCatalogo;
					break;
				case "uxIdarticuloDataGridViewColumn":
					// Catarticulos.Idarticulo : Sets the value for Idarticulo
					
					e.Value = this.CatarticulosList[e.RowIndex].Idarticulo;
					break;
				case "uxNcmDataGridViewColumn":
					// Catarticulos.Ncm : Sets the value for Ncm
					
					e.Value = this.CatarticulosList[e.RowIndex].Ncm;
					break;
				case "uxIdUnidadDataGridViewColumn":
					// Catarticulos.IdUnidad : Sets the value for IdUnidad
					
					e.Value = this.CatarticulosList[e.RowIndex].IdUnidad;
					break;
				case "uxCantidadDataGridViewColumn":
					// Catarticulos.Cantidad : Sets the value for Cantidad
					
					e.Value = this.CatarticulosList[e.RowIndex].Cantidad;
					break;
				case "uxPreciounitarioDataGridViewColumn":
					// Catarticulos.Preciounitario : Sets the value for Preciounitario
					
					e.Value = this.CatarticulosList[e.RowIndex].Preciounitario;
					break;
				case "uxEstadisticaDataGridViewColumn":
					// Catarticulos.Estadistica : Sets the value for Estadistica
					
					e.Value = this.CatarticulosList[e.RowIndex].Estadistica;
					break;
				case "uxValorrelacionestadisticaDataGridViewColumn":
					// Catarticulos.Valorrelacionestadistica : Sets the value for Valorrelacionestadistica
					
					e.Value = this.CatarticulosList[e.RowIndex].Valorrelacionestadistica;
					break;
				case "uxIdPaisDataGridViewColumn":
					// Catarticulos.IdPais : Sets the value for IdPais
					
					e.Value = this.CatarticulosList[e.RowIndex].IdPais;
					break;
				case "uxEstadoMercDataGridViewColumn":
					// Catarticulos.EstadoMerc : Sets the value for EstadoMerc
					
					e.Value = this.CatarticulosList[e.RowIndex].EstadoMerc;
					break;
				case "uxSufijosDataGridViewColumn":
					// Catarticulos.Sufijos : Sets the value for Sufijos
					
					e.Value = this.CatarticulosList[e.RowIndex].Sufijos;
					break;
				case "uxDescripcionDataGridViewColumn":
					// Catarticulos.Descripcion : Sets the value for Descripcion
					
					e.Value = this.CatarticulosList[e.RowIndex].Descripcion;
					break;
				case "uxBiendeusoDataGridViewColumn":
					// Catarticulos.Biendeuso : Sets the value for Biendeuso
					
					e.Value = this.CatarticulosList[e.RowIndex].Biendeuso;
					break;
				case "uxCodprorrateoDataGridViewColumn":
					// Catarticulos.Codprorrateo : Sets the value for Codprorrateo
					
					e.Value = this.CatarticulosList[e.RowIndex].Codprorrateo;
					break;
				case "uxInsumostempDataGridViewColumn":
					// Catarticulos.Insumostemp : Sets the value for Insumostemp
					
					e.Value = this.CatarticulosList[e.RowIndex].Insumostemp;
					break;
				case "uxInsumosaconsDataGridViewColumn":
					// Catarticulos.Insumosacons : Sets the value for Insumosacons
					
					e.Value = this.CatarticulosList[e.RowIndex].Insumosacons;
					break;
				case "uxCancelacionesDataGridViewColumn":
					// Catarticulos.Cancelaciones : Sets the value for Cancelaciones
					
					e.Value = this.CatarticulosList[e.RowIndex].Cancelaciones;
					break;
				case "uxCancCantidadDataGridViewColumn":
					// Catarticulos.CancCantidad : Sets the value for CancCantidad
					
					e.Value = this.CatarticulosList[e.RowIndex].CancCantidad;
					break;
				case "uxCancnroitemDataGridViewColumn":
					// Catarticulos.Cancnroitem : Sets the value for Cancnroitem
					
					e.Value = this.CatarticulosList[e.RowIndex].Cancnroitem;
					break;
				case "uxCancnrosubitemDataGridViewColumn":
					// Catarticulos.Cancnrosubitem : Sets the value for Cancnrosubitem
					
					e.Value = this.CatarticulosList[e.RowIndex].Cancnrosubitem;
					break;
				case "uxDerespDataGridViewColumn":
					// Catarticulos.Deresp : Sets the value for Deresp
					
					e.Value = this.CatarticulosList[e.RowIndex].Deresp;
					break;
				case "uxValorderespDataGridViewColumn":
					// Catarticulos.Valorderesp : Sets the value for Valorderesp
					
					e.Value = this.CatarticulosList[e.RowIndex].Valorderesp;
					break;
				case "uxLapiDataGridViewColumn":
					// Catarticulos.Lapi : Sets the value for Lapi
					
					e.Value = this.CatarticulosList[e.RowIndex].Lapi;
					break;
				case "uxKgnetoDataGridViewColumn":
					// Catarticulos.Kgneto : Sets the value for Kgneto
					
					e.Value = this.CatarticulosList[e.RowIndex].Kgneto;
					break;
				case "uxFobDataGridViewColumn":
					// Catarticulos.Fob : Sets the value for Fob
					
					e.Value = this.CatarticulosList[e.RowIndex].Fob;
					break;
				case "uxItfillerDataGridViewColumn":
					// Catarticulos.Itfiller : Sets the value for Itfiller
					
					e.Value = this.CatarticulosList[e.RowIndex].Itfiller;
					break;
				case "uxOtrosDataGridViewColumn":
					// Catarticulos.Otros : Sets the value for Otros
					
					e.Value = this.CatarticulosList[e.RowIndex].Otros;
					break;
				case "uxCodigoeanDataGridViewColumn":
					// Catarticulos.Codigoean : Sets the value for Codigoean
					
					e.Value = this.CatarticulosList[e.RowIndex].Codigoean;
					break;
				case "uxArtKgUnitarioDataGridViewColumn":
					// Catarticulos.ArtKgUnitario : Sets the value for ArtKgUnitario
					
					e.Value = this.CatarticulosList[e.RowIndex].ArtKgUnitario;
					break;
				case "uxOnccaCategoriaDataGridViewColumn":
					// Catarticulos.OnccaCategoria : Sets the value for OnccaCategoria
					
					e.Value = this.CatarticulosList[e.RowIndex].OnccaCategoria;
					break;
				case "uxOnccaCortesDataGridViewColumn":
					// Catarticulos.OnccaCortes : Sets the value for OnccaCortes
					
					e.Value = this.CatarticulosList[e.RowIndex].OnccaCortes;
					break;
				case "uxUsuarioDataGridViewColumn":
					// Catarticulos.Usuario : Sets the value for Usuario
					
					e.Value = this.CatarticulosList[e.RowIndex].Usuario;
					break;
				case "uxFechaDataGridViewColumn":
					// Catarticulos.Fecha : Sets the value for Fecha
					
					e.Value = this.CatarticulosList[e.RowIndex].Fecha;
					break;
				case "uxEstadoDataGridViewColumn":
					// Catarticulos.Estado : Sets the value for Estado
					
					e.Value = this.CatarticulosList[e.RowIndex].Estado;
					break;
				case "uxIdpaisprocDataGridViewColumn":
					// Catarticulos.Idpaisproc : Sets the value for Idpaisproc
					
					e.Value = this.CatarticulosList[e.RowIndex].Idpaisproc;
					break;
				case "uxNaladisaDataGridViewColumn":
					// Catarticulos.Naladisa : Sets the value for Naladisa
					
					e.Value = this.CatarticulosList[e.RowIndex].Naladisa;
					break;
				case "uxDescripcionMariaDataGridViewColumn":
					// Catarticulos.DescripcionMaria : Sets the value for DescripcionMaria
					
					e.Value = this.CatarticulosList[e.RowIndex].DescripcionMaria;
					break;
				case "uxObservacion1DataGridViewColumn":
					// Catarticulos.Observacion1 : Sets the value for Observacion1
					
					e.Value = this.CatarticulosList[e.RowIndex].Observacion1;
					break;
				case "uxObservacion2DataGridViewColumn":
					// Catarticulos.Observacion2 : Sets the value for Observacion2
					
					e.Value = this.CatarticulosList[e.RowIndex].Observacion2;
					break;
				case "uxObservacion3DataGridViewColumn":
					// Catarticulos.Observacion3 : Sets the value for Observacion3
					
					e.Value = this.CatarticulosList[e.RowIndex].Observacion3;
					break;
				case "uxObservacion4DataGridViewColumn":
					// Catarticulos.Observacion4 : Sets the value for Observacion4
					
					e.Value = this.CatarticulosList[e.RowIndex].Observacion4;
					break;
				case "uxObservacion5DataGridViewColumn":
					// Catarticulos.Observacion5 : Sets the value for Observacion5
					
					e.Value = this.CatarticulosList[e.RowIndex].Observacion5;
					break;
				case "uxObservacion6DataGridViewColumn":
					// Catarticulos.Observacion6 : Sets the value for Observacion6
					
					e.Value = this.CatarticulosList[e.RowIndex].Observacion6;
					break;
				case "uxObservacion7DataGridViewColumn":
					// Catarticulos.Observacion7 : Sets the value for Observacion7
					
					e.Value = this.CatarticulosList[e.RowIndex].Observacion7;
					break;
				case "uxObservacion8DataGridViewColumn":
					// Catarticulos.Observacion8 : Sets the value for Observacion8
					
					e.Value = this.CatarticulosList[e.RowIndex].Observacion8;
					break;
				case "uxObservacion9DataGridViewColumn":
					// Catarticulos.Observacion9 : Sets the value for Observacion9
					
					e.Value = this.CatarticulosList[e.RowIndex].Observacion9;
					break;
				default:
					// Unhandled columns
					break;
			}
		}
		
		/// <summary>
		/// Event for the uxCatarticulosDataGridView CellValuePushed event.
		/// </summary>
		protected void OnCatarticulosDataGridViewCellValuePushed(object sender, DataGridViewCellValueEventArgs e)
		{
			// Each pushed value is cast to the property's type: string for text fields, Double?
			// for numeric fields and DateTime? for Fecha. A value of any other runtime type makes
			// the cast throw InvalidCastException. For example, a boxed 2.5 is accepted for
			// Cantidad, but the string "2.5" is not. A null value is accepted by every cast here
			// and clears the property.
			switch (uxCatarticulosDataGridView.Columns[e.ColumnIndex].Name)
			{
				// The column names handled here must stay in step with those in the
				// CellValueNeeded switch. Otherwise an edited value is read back from a different
				// property or not stored at all.
				case "uxIdCatalogoDataGridViewColumn":
					// Catarticulos.IdCatalogo : Sets the value for IdCatalogo
					
					this.CatarticulosList[e.RowIndex].IdCatalogo = (string) e.Value;
					break;
				case "uxIdarticuloDataGridViewColumn":
					// Catarticulos.Idarticulo : Sets the value for Idarticulo
					
					this.CatarticulosList[e.RowIndex].Idarticulo = (string) e.Value;
					break;
				case "uxNcmDataGridViewColumn":
					// Catarticulos.Ncm : Sets the value for Ncm
					
					this.CatarticulosList[e.RowIndex].Ncm = (string) e.Value;
					break;
				case "uxIdUnidadDataGridViewColumn":
					// Catarticulos.IdUnidad : Sets the value for IdUnidad
					
					this.CatarticulosList[e.RowIndex].IdUnidad = (string) e.Value;
					break;
				case "uxCantidadDataGridViewColumn":
					// Catarticulos.Cantidad : Sets the value for Cantidad
					
					this.CatarticulosList[e.RowIndex].Cantidad = (System.Double?) e.Value;
					break;
				case "uxPreciounitarioDataGridViewColumn":
					// Catarticulos.Preciounitario : Sets the value for Preciounitario
					
					this.CatarticulosList[e.RowIndex].Preciounitario = (System.Double?) e.Value;
					break;
				case "uxEstadisticaDataGridViewColumn":
					// Catarticulos.Estadistica : Sets the value for Estadistica
					
					this.CatarticulosList[e.RowIndex].Estadistica = (string) e.Value;
					break;
				case "uxValorrelacionestadisticaDataGridViewColumn":
					// Catarticulos.Valorrelacionestadistica : Sets the value for Valorrelacionestadistica
					
					this.CatarticulosList[e.RowIndex].Valorrelacionestadistica = (System.Double?) e.Value;
					break;
				case "uxIdPaisDataGridViewColumn":
					// Catarticulos.IdPais : Sets the value for IdPais
					
					this.CatarticulosList[e.RowIndex].IdPais = (string) e.Value;
					break;
				case "uxEstadoMercDataGridViewColumn":
					// Catarticulos.EstadoMerc : Sets the value for EstadoMerc
					
					this.CatarticulosList[e.RowIndex].EstadoMerc = (string) e.Value;
					break;
				case "uxSufijosDataGridViewColumn":
					// Catarticulos.Sufijos : Sets the value for Sufijos
					
					this.CatarticulosList[e.RowIndex].Sufijos = (string) e.Value;
					break;
				case "uxDescripcionDataGridViewColumn":
					// Catarticulos.Descripcion : Sets the value for Descripcion
					
					this.CatarticulosList[e.RowIndex].Descripcion = (string) e.Value;
					break;
				case "uxBiendeusoDataGridViewColumn":
					// Catarticulos.Biendeuso : Sets the value for Biendeuso
					
					this.CatarticulosList[e.RowIndex].Biendeuso = (string) e.Value;
					break;
				case "uxCodprorrateoDataGridViewColumn":
					// Catarticulos.Codprorrateo : Sets the value for Codprorrateo
					
					this.CatarticulosList[e.RowIndex].Codprorrateo = (string) e.Value;
					break;
				case "uxInsumostempDataGridViewColumn":
					// Catarticulos.Insumostemp : Sets the value for Insumostemp
					
					this.CatarticulosList[e.RowIndex].Insumostemp = (string) e.Value;
					break;
				case "uxInsumosaconsDataGridViewColumn":
					// Catarticulos.Insumosacons : Sets the value for Insumosacons
					
					this.CatarticulosList[e.RowIndex].Insumosacons = (string) e.Value;
					break;
				case "uxCancelacionesDataGridViewColumn":
					// Catarticulos.Cancelaciones : Sets the value for Cancelaciones
					
					this.CatarticulosList[e.RowIndex].Cancelaciones = (string) e.Value;
					break;
				case "uxCancCantidadDataGridViewColumn":
					// Catarticulos.CancCantidad : Sets the value for CancCantidad
					
					this.CatarticulosList[e.RowIndex].CancCantidad = (string) e.Value;
					break;
				case "uxCancnroitemDataGridViewColumn":
					// Catarticulos.Cancnroitem : Sets the value for Cancnroitem
					
					this.CatarticulosList[e.RowIndex].Cancnroitem = (string) e.Value;
					break;
				case "uxCancnrosubitemDataGridViewColumn":
					// Catarticulos.Cancnrosubitem : Sets the value for Cancnrosubitem
					
					this.CatarticulosList[e.RowIndex].Cancnrosubitem = (string) e.Value;
					break;
				case "uxDerespDataGridViewColumn":
					// Catarticulos.Deresp : Sets the value for Deresp
					
					this.CatarticulosList[e.RowIndex].Deresp = (string) e.Value;
					break;
				case "uxValorderespDataGridViewColumn":
					// Catarticulos.Valorderesp : Sets the value for Valorderesp
					
					this.CatarticulosList[e.RowIndex].Valorderesp = (string) e.Value;
					break;
				case "uxLapiDataGridViewColumn":
					// Catarticulos.Lapi : Sets the value for Lapi
					
					this.CatarticulosList[e.RowIndex].Lapi = (string) e.Value;
					break;
				case "uxKgnetoDataGridViewColumn":
					// Catarticulos.Kgneto : Sets the value for Kgneto
					
					this.CatarticulosList[e.RowIndex].Kgneto = (System.Double?) e.Value;
					break;
				case "uxFobDataGridViewColumn":
					// Catarticulos.Fob : Sets the value for Fob
					
					this.CatarticulosList[e.RowIndex].Fob = (System.Double?) e.Value;
					break;
				case "uxItfillerDataGridViewColumn":
					// Catarticulos.Itfiller : Sets the value for Itfiller
					
					this.CatarticulosList[e.RowIndex].Itfiller = (string) e.Value;
					break;
				case "uxOtrosDataGridViewColumn":
					// Catarticulos.Otros : Sets the value for Otros
					
					this.CatarticulosList[e.RowIndex].Otros = (string) e.Value;
					break;
				case "uxCodigoeanDataGridViewColumn":
					// Catarticulos.Codigoean : Sets the value for Codigoean
					
					this.CatarticulosList[e.RowIndex].Codigoean = (string) e.Value;
					break;
				case "uxArtKgUnitarioDataGridViewColumn":
					// Catarticulos.ArtKgUnitario : Sets the value for ArtKgUnitario
					
					this.CatarticulosList[e.RowIndex].ArtKgUnitario = (System.Double?) e.Value;
					break;
				case "uxOnccaCategoriaDataGridViewColumn":
					// Catarticulos.OnccaCategoria : Sets the value for OnccaCategoria
					
					this.CatarticulosList[e.RowIndex].OnccaCategoria = (string) e.Value;
					break;
				case "uxOnccaCortesDataGridViewColumn":
					// Catarticulos.OnccaCortes : Sets the value for OnccaCortes
					
					this.CatarticulosList[e.RowIndex].OnccaCortes = (string) e.Value;
					break;
				case "uxUsuarioDataGridViewColumn":
					// Catarticulos.Usuario : Sets the value for Usuario
					
					this.CatarticulosList[e.RowIndex].Usuario = (string) e.Value;
					break;
				case "uxFechaDataGridViewColumn":
					// Catarticulos.Fecha : Sets the value for Fecha
					
					this.CatarticulosList[e.RowIndex].Fecha = (System.DateTime?) e.Value;
					break;
				case "uxEstadoDataGridViewColumn":
					// Catarticulos.Estado : Sets the value for Estado
					
					this.CatarticulosList[e.RowIndex].Estado = (string) e.Value;
					break;
				case "uxIdpaisprocDataGridViewColumn":
					// Catarticulos.Idpaisproc : Sets the value for Idpaisproc
					
					this.CatarticulosList[e.RowIndex].Idpaisproc = (string) e.Value;
					break;
				case "uxNaladisaDataGridViewColumn":
					// Catarticulos.Naladisa : Sets the value for Naladisa
					
					this.CatarticulosList[e.RowIndex].Naladisa = (string) e.Value;
					break;
				case "uxDescripcionMariaDataGridViewColumn":
					// Catarticulos.DescripcionMaria : Sets the value for DescripcionMaria
					
					this.CatarticulosList[e.RowIndex].DescripcionMaria = (string) e.Value;
					break;
				case "uxObservacion1DataGridViewColumn":
					// Catarticulos.Observacion1 : Sets the value for Observacion1
					
					this.CatarticulosList[e.RowIndex].Observacion1 = (string) e.Value;
					break;
				case "uxObservacion2DataGridViewColumn":
					// Catarticulos.Observacion2 : Sets the value for Observacion2
					
					this.CatarticulosList[e.RowIndex].Observacion2 = (string) e.Value;
					break;
				case "uxObservacion3DataGridViewColumn":
					// Catarticulos.Observacion3 : Sets the value for Observacion3
					
					this.CatarticulosList[e.RowIndex].Observacion3 = (string) e.Value;
					break;
				case "uxObservacion4DataGridViewColumn":
					// Catarticulos.Observacion4 : Sets the value for Observacion4
					
					this.CatarticulosList[e.RowIndex].Observacion4 = (string) e.Value;
					break;
				case "uxObservacion5DataGridViewColumn":
					// Catarticulos.Observacion5 : Sets the value for Observacion5
					
					this.CatarticulosList[e.RowIndex].Observacion5 = (string) e.Value;
					break;
				case "uxObservacion6DataGridViewColumn":
					// Catarticulos.Observacion6 : Sets the value for Observacion6
					
					this.CatarticulosList[e.RowIndex].Observacion6 = (string) e.Value;
					break;
				case "uxObservacion7DataGridViewColumn":
					// Catarticulos.Observacion7 : Sets the value for Observacion7
					
					this.CatarticulosList[e.RowIndex].Observacion7 = (string) e.Value;
					break;
				case "uxObservacion8DataGridViewColumn":
					// Catarticulos.Observacion8 : Sets the value for Observacion8
					
					this.CatarticulosList[e.RowIndex].Observacion8 = (string) e.Value;
					break;
				case "uxObservacion9DataGridViewColumn":
					// Catarticulos.Observacion9 : Sets the value for Observacion9
					
					this.CatarticulosList[e.RowIndex].Observacion9 = (string) e.Value;
					break;
				default:
					// Unhandled columns
					break;
			}
		}

		#endregion 
        #endregion
		
	}
}
