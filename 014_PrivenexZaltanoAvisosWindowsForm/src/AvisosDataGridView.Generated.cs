using System;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using System.ComponentModel;
using System.Collections.Generic;
using System.Diagnostics;

using Privenex.ZaltanoAvisos.Entities;
using Privenex.ZaltanoAvisos.Data;

namespace Privenex.ZaltanoAvisos.Windows.Forms
{
	/// <summary>
	/// Represents the <see cref="Avisos"/> DataGridView control.
	/// </summary>
	[DesignerCategory(@"code")]
	public abstract class AvisosDataGridViewBase : System.Windows.Forms.UserControl
	{
		#region Events Region

		/// <summary>
		/// An event that clients can use to be notified whenever the
		/// current entity changes.
		/// </summary>		
		public event EventHandler<AvisosDataGridViewEventArgs> CurrentEntityChanged;
		
		#endregion
		
		#region Instance innerVariable Region

		private Avisos _currentAvisos;

		#endregion
		/// <summary>
		/// Initializes a new instance of the <see cref='AvisosDataGridView'/> class.
		/// </summary>
		public AvisosDataGridViewBase()
		{
			components = new System.ComponentModel.Container();
			uxAvisosDataGridView = new System.Windows.Forms.DataGridView();
			uxAvisosBindingSource = new System.Windows.Forms.BindingSource(components);
			uxAvisosErrorProvider = new System.Windows.Forms.ErrorProvider(components);
			uxIdDataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			uxCatalogoDataGridViewColumn = new System.Windows.Forms.DataGridViewComboBoxColumn();
			uxArticuloDataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			uxNcmDataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			uxPaisorigenDataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			uxIdAvisosTextosDataGridViewColumn = new System.Windows.Forms.DataGridViewComboBoxColumn();
			((System.ComponentModel.ISupportInitialize)(uxAvisosDataGridView)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(uxAvisosBindingSource)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(uxAvisosErrorProvider)).BeginInit();
			SuspendLayout();
			// 
			// uxAvisosErrorProvider
			// 
			uxAvisosErrorProvider.ContainerControl = this;
			// Binding the error provider to the same source as the grid lets entity validation
			// errors appear beside the control.
			uxAvisosErrorProvider.DataSource = uxAvisosBindingSource;
			// 
			// uxAvisosDataGridView
			// 
			uxAvisosDataGridView.AutoGenerateColumns = false;
			uxAvisosDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
			uxAvisosDataGridView.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
			uxIdDataGridViewColumn, 
			uxCatalogoDataGridViewColumn, 
			uxArticuloDataGridViewColumn, 
			uxNcmDataGridViewColumn, 
			uxPaisorigenDataGridViewColumn, 
			uxIdAvisosTextosDataGridViewColumn});
			uxAvisosDataGridView.Dock = System.Windows.Forms.DockStyle.Fill;
			uxAvisosDataGridView.Location = new System.Drawing.Point(0, 0);
			uxAvisosDataGridView.Name = @"uxAvisosDataGridView";
			uxAvisosDataGridView.Size = new System.Drawing.Size(470, 300);
			uxAvisosDataGridView.TabIndex = 0;
			uxAvisosDataGridView.BackgroundColor = System.Drawing.Color.WhiteSmoke;
			uxAvisosDataGridView.EnableHeadersVisualStyles = false;
			// The DataError handler is empty, so conversion and formatting errors in cells are
			// swallowed and no exception dialog is shown.
			uxAvisosDataGridView.DataError += new DataGridViewDataErrorEventHandler(OnAvisosDataGridViewDataError);
			uxAvisosDataGridView.CellValueNeeded += new DataGridViewCellValueEventHandler(OnAvisosDataGridViewCellValueNeeded);
			uxAvisosDataGridView.CellValuePushed += new DataGridViewCellValueEventHandler(OnAvisosDataGridViewCellValuePushed);
			// 
			// uxIdDataGridViewColumn
			// 
			uxIdDataGridViewColumn.Width = 5;
			// DataPropertyName must match the Avisos property name exactly for bound mode to fill
			// the cell.
			uxIdDataGridViewColumn.DataPropertyName = @"Id";
			uxIdDataGridViewColumn.HeaderText = @"Id";
			uxIdDataGridViewColumn.Name = @"uxIdDataGridViewColumn";
			uxIdDataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			uxIdDataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			// The Id column is five pixels wide (a column's least width) and read-only, so it stays in the grid for binding
			// but cannot be edited or really seen.
			uxIdDataGridViewColumn.ReadOnly = true;
			// 
			// uxCatalogoDataGridViewColumn
			// 
			uxCatalogoDataGridViewColumn.Width = 100;
			uxCatalogoDataGridViewColumn.DataPropertyName = @"Catalogo";
			uxCatalogoDataGridViewColumn.HeaderText = @"Catalogo";
			uxCatalogoDataGridViewColumn.Name = @"uxCatalogoDataGridViewColumn";
			uxCatalogoDataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			uxCatalogoDataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			uxCatalogoDataGridViewColumn.ReadOnly = false;
			// 
			// uxArticuloDataGridViewColumn
			// 
			uxArticuloDataGridViewColumn.Width = 180;
			uxArticuloDataGridViewColumn.DataPropertyName = @"Articulo";
			uxArticuloDataGridViewColumn.HeaderText = @"Articulo";
			uxArticuloDataGridViewColumn.Name = @"uxArticuloDataGridViewColumn";
			uxArticuloDataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			uxArticuloDataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			uxArticuloDataGridViewColumn.ReadOnly = false;
			// 
			// uxNcmDataGridViewColumn
			// 
			uxNcmDataGridViewColumn.Width = 90;
			uxNcmDataGridViewColumn.DataPropertyName = @"Ncm";
			uxNcmDataGridViewColumn.HeaderText = @"Ncm";
			uxNcmDataGridViewColumn.Name = @"uxNcmDataGridViewColumn";
			uxNcmDataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			uxNcmDataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			uxNcmDataGridViewColumn.ReadOnly = false;
			// 
			// uxPaisorigenDataGridViewColumn
			// 
			uxPaisorigenDataGridViewColumn.Width = 30;
			uxPaisorigenDataGridViewColumn.DataPropertyName = @"Paisorigen";
			uxPaisorigenDataGridViewColumn.HeaderText = @"Paisorigen";
			uxPaisorigenDataGridViewColumn.Name = @"uxPaisorigenDataGridViewColumn";
			uxPaisorigenDataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			uxPaisorigenDataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			uxPaisorigenDataGridViewColumn.ReadOnly = false;
			// 
			// uxIdAvisosTextosDataGridViewColumn
			// 
			uxIdAvisosTextosDataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
			uxIdAvisosTextosDataGridViewColumn.DataPropertyName = @"IdAvisosTextos";
			uxIdAvisosTextosDataGridViewColumn.HeaderText = @"Texto de Aviso Asignado";
			uxIdAvisosTextosDataGridViewColumn.Name = @"uxIdAvisosTextosDataGridViewColumn";
			uxIdAvisosTextosDataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			uxIdAvisosTextosDataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			uxIdAvisosTextosDataGridViewColumn.ReadOnly = false;
			// 
			// uxCatalogoDataGridViewColumn
			// 
			uxCatalogoDataGridViewColumn.DisplayMember = "Idcatalogo";
			uxCatalogoDataGridViewColumn.ValueMember = "Idcatalogo";
			// Drop-down styling is drawn only on the current cell, and other cells render as plain
			// text.
			uxCatalogoDataGridViewColumn.DisplayStyleForCurrentCellOnly = true;
			// 
			// uxIdAvisosTextosDataGridViewColumn
			// 
			uxIdAvisosTextosDataGridViewColumn.DisplayMember = "Texto";
			uxIdAvisosTextosDataGridViewColumn.ValueMember = "Id";
			uxIdAvisosTextosDataGridViewColumn.DisplayStyleForCurrentCellOnly = true;
			// 
			// AvisosDataGridView
			// 
			AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			Controls.Add(uxAvisosDataGridView);
			Name = "AvisosDataGridView";
			Size = new System.Drawing.Size(470, 300);
			((System.ComponentModel.ISupportInitialize)(uxAvisosErrorProvider)).EndInit();
			((System.ComponentModel.ISupportInitialize)(uxAvisosDataGridView)).EndInit();
			((System.ComponentModel.ISupportInitialize)(uxAvisosBindingSource)).EndInit();
			ResumeLayout(false);
		}

		/// <summary>
		/// Called when the <c>CurrentEntityChanged</c> event occurs.
		/// </summary>
		protected void OnCurrentEntityChanged()
		{
			// Nothing is raised when there are no subscribers, and _currentAvisos is still
			// updated.
			if (CurrentEntityChanged != null)
			{
				AvisosDataGridViewEventArgs args = new AvisosDataGridViewEventArgs();
				args.Avisos = _currentAvisos;				
				// Notify any Subscriber
				CurrentEntityChanged(this, args);
			}
		}
		

		#region Properties Region

		/// <summary>
		/// Names the 'Catalogo' DataSource that can be set in the DesignMode.
		/// </summary>
		[CategoryAttribute(@"DropDownList BindingSources")]
		public 
		
		TList<Catalogo> CatalogoList
		{
			get { return _CatalogoList; }
			set
			{ 
				_CatalogoList = value;
				// Clearing the DataSource first forces the combo column to rebind even when the
				// same list is set again.
				uxCatalogoDataGridViewColumn.DataSource = null;
				uxCatalogoDataGridViewColumn.DataSource = _CatalogoList;
			}
		}

		/// <summary>
		/// Indicates if end user can add a new item in the combobox. an event will be thrown then.
		/// </summary>
		[CategoryAttribute(@".netTiers")]
		[DescriptionAttribute(@"Indicates if end user can add a new item in the combobox. an event will be thrown then.")]
		public bool AllowNewItemInCatalogoList
		{
			get 
			{
				return _allowNewItemInCatalogoList; 
			}
			set
			{
				_allowNewItemInCatalogoList = value;
				
				// When AllowNewItemInCatalogoList = true, we allow to see a textbox 
				// on the combobox with the ability to send you load event. otherwise
				// we only show the list in order user do not type wrong code.
				uxCatalogoDataGridViewColumn.DisplayStyle = value ? DataGridViewComboBoxDisplayStyle.ComboBox : DataGridViewComboBoxDisplayStyle.DropDownButton;
			}
		}

		/// <summary>
		/// Names the 'AvisosTextos' DataSource that can be set in the DesignMode.
		/// </summary>
		[CategoryAttribute(@"DropDownList BindingSources")]
		public 
		
		TList<AvisosTextos> IdAvisosTextosList
		{
			get { return _IdAvisosTextosList; }
			set
			{ 
				_IdAvisosTextosList = value;
				uxIdAvisosTextosDataGridViewColumn.DataSource = null;
				uxIdAvisosTextosDataGridViewColumn.DataSource = _IdAvisosTextosList;
			}
		}

		/// <summary>
		/// Indicates if end user can add a new item in the combobox. an event will be thrown then.
		/// </summary>
		[CategoryAttribute(@".netTiers")]
		[DescriptionAttribute(@"Indicates if end user can add a new item in the combobox. an event will be thrown then.")]
		public bool AllowNewItemInIdAvisosTextosList
		{
			get 
			{
				return _allowNewItemInIdAvisosTextosList; 
			}
			set
			{
				_allowNewItemInIdAvisosTextosList = value;
				
				// When AllowNewItemInIdAvisosTextosList = true, we allow to see a textbox 
				// on the combobox with the ability to send you load event. otherwise
				// we only show the list in order user do not type wrong code.
				uxIdAvisosTextosDataGridViewColumn.DisplayStyle = value ? DataGridViewComboBoxDisplayStyle.ComboBox : DataGridViewComboBoxDisplayStyle.DropDownButton;
			}
		}
		/// <summary>
		/// A Collection of all &lt;see cref="Avisos"/&gt; objects.
		/// </summary>
		[Category("Data")]
		public TList<Avisos> AvisosList
		{
			get 
			{
				return _AvisosList;
			}
			set
			{
				// The raw list is kept because the virtual-mode handlers index AvisosList directly
				// rather than going through the binding source.
				_AvisosList = value;
				// Each DataSource is cleared before it is reassigned so the binding source and
				// grid rebind fully, even when the same list instance is set again.
				uxAvisosBindingSource.DataSource = null;
				uxAvisosBindingSource.DataSource = value;
				uxAvisosDataGridView.DataSource = null;
				uxAvisosDataGridView.DataSource = uxAvisosBindingSource;
				// Each handler is removed before it is added, so setting the list repeatedly
				// leaves exactly one subscription. Without the removal every assignment would add
				// another notification per change.
				uxAvisosBindingSource.CurrentItemChanged -= new EventHandler(OnAvisosBindingSourceCurrentItemChanged);
				uxAvisosBindingSource.CurrentItemChanged += new EventHandler(OnAvisosBindingSourceCurrentItemChanged);
				uxAvisosDataGridView.EditingControlShowing -= new DataGridViewEditingControlShowingEventHandler(uxAvisosDataGridView_EditingControlShowing);
				uxAvisosDataGridView.EditingControlShowing += new DataGridViewEditingControlShowingEventHandler(uxAvisosDataGridView_EditingControlShowing);
			}
		}
		
		/// <summary>
		/// Called when the current item of the binding source changes.
		/// </summary>
		/// <param name="sender">The sender.</param>
		/// <param name="e">The <see cref="System.EventArgs"/> instance containing the event data.</param>
		private void OnAvisosBindingSourceCurrentItemChanged(object sender, EventArgs e)
		{
			// Current is null when the list is empty or unset, and the as cast also gives null for
			// a non-Avisos item. Subscribers can therefore receive a null entity.
			_currentAvisos = uxAvisosBindingSource.Current as Avisos;
			// Validation runs before subscribers are notified, so the entity's validation state is
			// refreshed by the time they read it, and the error provider bound to the same source
			// can show it.
			_currentAvisos?.Validate();
			OnCurrentEntityChanged();
		}
		
		/// <summary>
		/// Gets the current selected &lt;see cref="Avisos"/&gt; entity.
		/// </summary>
		/// <value>The selected Avisos entity.</value>
		public Avisos SelectedAvisos
		{
			get { return _currentAvisos; }
		}

		/// <summary>
		/// Gets or sets a value indicating whether the virtual mode is on
		/// </summary>
		/// <value>
		/// 	<c>False</c> if the virtual mode is off (default), <c>True</c> otherwise.
		/// </value>
		[CategoryAttribute(@".netTiers")]
		public bool VirtualMode
		{
			get { return uxAvisosDataGridView.VirtualMode; }
			set { uxAvisosDataGridView.VirtualMode = value; }
		}
		
		/// <summary>
		/// Gets or sets a value indicating whether the user can add rows
		/// </summary>
		/// <value>
		/// 	<c>false</c> if the user can't edit else, <c>true</c>.
		/// </value>
		[CategoryAttribute(@".netTiers")]
		public bool AllowUserToAddRows
		{
			get { return uxAvisosDataGridView.AllowUserToAddRows; }
			set { uxAvisosDataGridView.AllowUserToAddRows = value; }
		}

		/// <summary>
		/// Gets or sets a value indicating whether the user can delete rows
		/// </summary>
		/// <value>
		/// 	<c>false</c> if the user can't edit else, <c>true</c>.
		/// </value>
		[CategoryAttribute(@".netTiers")]
		public bool AllowUserToDeleteRows
		{
			get { return uxAvisosDataGridView.AllowUserToDeleteRows; }
			set { uxAvisosDataGridView.AllowUserToDeleteRows = value; }
		}
		
		/// <summary>
		/// Gets the inner DataGridView.
		/// </summary>
		[CategoryAttribute(@".netTiers")]
		public System.Windows.Forms.DataGridView DataGridView
		{
			get { return uxAvisosDataGridView; }
		}
		
		/// <summary>
		/// Gets the columns.
		/// </summary>
		/// <value>The columns.</value>
		[CategoryAttribute(@".netTiers")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public DataGridViewColumnCollection Columns
		{
			get { return uxAvisosDataGridView.Columns; }
		}

		#endregion
		#region Events Trigger Region

		/// <summary>
		/// Handles the DataError event of the AvisosGridView control.
		/// </summary>
		/// <param name="sender">The source of the event.</param>
		/// <param name="e">The <see cref="System.Windows.Forms.DataGridViewDataErrorEventArgs"/> instance containing the event data.</param>
		protected void OnAvisosDataGridViewDataError(object sender, System.Windows.Forms.DataGridViewDataErrorEventArgs e)
		{
		}
		
		/// <summary>
		/// Handles the CellValueNeeded event of the uxAvisosDataGridView control.
		/// </summary>
		/// <param name="sender">The source of the event.</param>
		/// <param name="e">The <see cref="System.Windows.Forms.DataGridViewCellValueEventArgs"/> instance containing the event data.</param>
		protected void OnAvisosDataGridViewCellValueNeeded(object sender, System.Windows.Forms.DataGridViewCellValueEventArgs e)
		{
			// These handlers run only when VirtualMode is true. They map cells by column Name, so
			// the Name strings must match those set in the constructor. e.RowIndex must be a valid
			// index into AvisosList, which means AvisosList cannot be null in virtual mode.
			switch (uxAvisosDataGridView.Columns[e.ColumnIndex].Name)
			{
				case "uxIdDataGridViewColumn":
					e.Value = AvisosList[e.RowIndex].Id;
				break;

				case "uxCatalogoDataGridViewColumn":
					e.Value = AvisosList[e.RowIndex].Catalogo;
				break;

				case "uxArticuloDataGridViewColumn":
					e.Value = AvisosList[e.RowIndex].Articulo;
				break;

				case "uxNcmDataGridViewColumn":
					e.Value = AvisosList[e.RowIndex].Ncm;
				break;

				case "uxPaisorigenDataGridViewColumn":
					e.Value = AvisosList[e.RowIndex].Paisorigen;
				break;

				case "uxIdAvisosTextosDataGridViewColumn":
					e.Value = AvisosList[e.RowIndex].IdAvisosTextos;
				break;

			}
		}
		
		/// <summary>
		/// Handles the CellValuePushed event of the uxAvisosDataGridView control.
		/// </summary>
		/// <param name="sender">The source of the event.</param>
		/// <param name="e">The <see cref="System.Windows.Forms.DataGridViewCellValueEventArgs"/> instance containing the event data.</param>
		protected void OnAvisosDataGridViewCellValuePushed(object sender, System.Windows.Forms.DataGridViewCellValueEventArgs e)
		{
			// Each cast assumes the editor produced that exact type. A value of any other type
			// makes the cast throw, since the DataError handler does not run for this path.
			switch (uxAvisosDataGridView.Columns[e.ColumnIndex].Name)
			{
				case "uxIdDataGridViewColumn":
					AvisosList[e.RowIndex].Id = (int)e.Value;
				break;

				case "uxCatalogoDataGridViewColumn":
					AvisosList[e.RowIndex].Catalogo = (string)e.Value;
				break;

				case "uxArticuloDataGridViewColumn":
					AvisosList[e.RowIndex].Articulo = (string)e.Value;
				break;

				case "uxNcmDataGridViewColumn":
					AvisosList[e.RowIndex].Ncm = (string)e.Value;
				break;

				case "uxPaisorigenDataGridViewColumn":
					AvisosList[e.RowIndex].Paisorigen = (string)e.Value;
				break;

				case "uxIdAvisosTextosDataGridViewColumn":
					// A null cell value casts to an empty Nullable<int>, which clears the assigned
					// notice text.
					AvisosList[e.RowIndex].IdAvisosTextos = (Nullable<int>)e.Value;
				break;

			}
		}
		
		#endregion
	
		#region WindowsFormRelated

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			// Only components owned by the container are disposed here: the binding source and
			// error provider. The grid and columns are disposed as child controls by the base
			// class.
			if ( disposing && components != null )
				components.Dispose();

			base.Dispose( disposing );
		}

		#endregion
		
		#region Private Methods
		
		/// <summary>
		/// Provides a simple way to create a new <see cref="TransactionManager"/> object to manage your database transaction
		/// ex :
		/// <code>
		///		using (TransactionManager transaction = CreateTransaction())
		///		{
		///			try
		///			{
		///				// Process
		///				_AvisosProvider.Update(transaction,myInnerAvisos);
		///				// Child Process
		///				AccountCollection accounts &lt; Account.myGetMethod(transaction, avisos.Id);
		///				DataRepository.AccountProvider.Update(transaction, accounts);
		///
		///				transaction.Commit();
		///				return true;
		///			}
		///			catch(Exception exp)
		///			{
		///				transaction.Rollback();
		///				throw;
		///			}
		///		}
		/// </code>		
		/// </summary>
		/// <returns>A <see cref="TransactionManager"/> object that can be used to manage a database transaction.</returns>
		protected static TransactionManager CreateTransaction()
		{
			// Null is returned whenever the provider has no transaction support, so callers must
			// accept a null manager. When one is created it has already begun at ReadCommitted.
			TransactionManager transaction = null;
			if (DataRepository.Provider.IsTransactionSupported)
			{
				transaction = DataRepository.Provider.CreateTransaction();
				transaction.BeginTransaction(IsolationLevel.ReadCommitted);
			}
			return transaction;
		}
		
		/// <summary>
		/// Builds the autocomplete list of Idarticulo values for the catalogue held in the given
		/// cell. It never returns null.
		/// </summary>
		public AutoCompleteStringCollection AutoCompleteLoad(System.Windows.Forms.DataGridViewCell dataGridViewCell)
		{
			var autoCompleteCollection = new AutoCompleteStringCollection();

			// A row with no catalogue chosen gets an empty collection and no query, so the editor
			// offers no suggestions.
			if (dataGridViewCell.Value != null) 
			{
				TList<Catarticulos> catList;
				catList = null;
				// CreateTransaction returns null when the provider has no transaction support. The
				// using statement skips Dispose on null, and Find then receives a null transaction
				// manager.
				using (TransactionManager transactionManager = CreateTransaction())
				{
					// Single quotes are doubled because the catalogue value is spliced into a
					// quoted filter string. For example O'Brien becomes O''Brien, which keeps the
					// literal closed.
					var catalogo = dataGridViewCell.Value.ToString().Replace("'", "''");
					catList = DataRepository.CatarticulosProvider.Find(transactionManager, "IdCatalogo = '" + catalogo + "'");
					foreach (Catarticulos cat in catList)
					{
						autoCompleteCollection.Add(cat.Idarticulo.ToString());
					}
				}
			}
			return autoCompleteCollection;
		}

		private void uxAvisosDataGridView_EditingControlShowing(object sender,
			DataGridViewEditingControlShowingEventArgs e)
		{
			// Get the index of the cell's column
			var ColumnIndex = uxAvisosDataGridView.CurrentCell.ColumnIndex;
			var ColumnName = uxAvisosDataGridView.Columns[ColumnIndex].HeaderText;

			if (ColumnName.Equals("Articulo") == true)
			{
				var textBox = e.Control as TextBox;
				if (textBox != null)
				{
					// The editing TextBox is reused between cells. These settings stay on it, so
					// they are switched off when another text column is edited.
					textBox.AutoCompleteMode= AutoCompleteMode.SuggestAppend;
					// Cells[1] is the Catalogo column because of the order given to AddRange.
					// Reordering the columns makes the article suggestions read from a different
					// cell. The suggestion list is reloaded from the data store every time an
					// Articulo cell enters edit mode.
					textBox.AutoCompleteCustomSource = AutoCompleteLoad(uxAvisosDataGridView.CurrentRow.Cells[1]);
					textBox.AutoCompleteSource = AutoCompleteSource.CustomSource;
				}
			}
			else if (e.Control is TextBox)
			{
				((TextBox)e.Control).AutoCompleteMode = AutoCompleteMode.None;
			}
		}							
		
		#endregion

		#region Public Class AvisosDataGridViewEventArgs

		/// <summary>
		/// Event data carrying the current <see cref="Avisos"/> entity.
		/// </summary>
		public class AvisosDataGridViewEventArgs : EventArgs
		{
			/// <summary>
			/// Gets or sets the Avisos object.
			/// </summary>
			/// <value></value>
			public Avisos Avisos 
			{ 
				get { return _Avisos; } 
				set { _Avisos = value; } 
			}
			
			/// <summary>
			/// Holds the Avisos object.
			/// </summary>
			private Avisos _Avisos;
		}
		#endregion
		
		#region Declarations
		
		/// <summary>
		///  Holds the list of 'Catalogo' to bind on each combobox control in each row.
		/// </summary>
		private TList<Catalogo> _CatalogoList;
		private bool _allowNewItemInCatalogoList;
		
		/// <summary>
		/// Holds the list of 'AvisosTextos' to bind on each combobox control in each row.
		/// </summary>
		private TList<AvisosTextos> _IdAvisosTextosList;
		private bool _allowNewItemInIdAvisosTextosList;
		
		private TList<Avisos> _AvisosList;
		/// <summary> 
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.IContainer components = null;
		/// <summary>
		/// Required uxAvisosDataGridView variable.
		/// </summary>
		protected System.Windows.Forms.DataGridView uxAvisosDataGridView = null;
		/// <summary>
		/// Required uxAvisosErrorProvider variable.
		/// </summary>
		protected System.Windows.Forms.ErrorProvider uxAvisosErrorProvider = null;
		/// <summary>
		/// Required uxAvisosBindingSource variable.
		/// </summary>
		protected System.Windows.Forms.BindingSource uxAvisosBindingSource = null;
		/// <summary>
		/// Required uxIdDataGridViewColumn variable.
		/// </summary>
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxIdDataGridViewColumn = null;
		/// <summary>
		/// Required uxCatalogoDataGridViewColumn variable.
		/// </summary>
		protected System.Windows.Forms.DataGridViewComboBoxColumn uxCatalogoDataGridViewColumn = null;
		/// <summary>
		/// Required uxArticuloDataGridViewColumn variable.
		/// </summary>
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxArticuloDataGridViewColumn = null;
		/// <summary>
		/// Required uxNcmDataGridViewColumn variable.
		/// </summary>
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxNcmDataGridViewColumn = null;
		/// <summary>
		/// Required uxPaisorigenDataGridViewColumn variable.
		/// </summary>
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxPaisorigenDataGridViewColumn = null;
		/// <summary>
		/// Required uxIdAvisosTextosDataGridViewColumn variable.
		/// </summary>
		protected System.Windows.Forms.DataGridViewComboBoxColumn uxIdAvisosTextosDataGridViewColumn = null;

		#endregion
	}
}
