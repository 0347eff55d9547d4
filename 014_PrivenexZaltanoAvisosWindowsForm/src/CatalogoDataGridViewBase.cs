using System;
using System.Windows.Forms;
using System.Drawing;
using System.ComponentModel;
using Privenex.ZaltanoAvisos.Entities;
using Privenex.ZaltanoAvisos.Data;

namespace Privenex.ZaltanoAvisos.Windows.Forms
{	
	/// <summary>
	/// An abstract base class for the <see cref="CatalogoDataGridView"/> class.
	/// </summary>
	///	<remarks>
	///	Represents a user interface to display properties of the <see cref='Catalogo"/> class.
	///	</remarks>
	[System.ComponentModel.DesignerCategory("code")]
	public abstract class CatalogoDataGridViewBase : System.Windows.Forms.UserControl
	{
		#region Class Event Args
		
		/// <summary>
		///		Encapsulates arguments passed to any event handling 
		///		method signatures when using strongly-typed delegates.
		/// </summary>
		public class CatalogoDataGridViewEventArgs : System.EventArgs
		{
			/// <summary>
			/// May be null when the binding source has no current item.
			/// </summary>
			private Catalogo _Catalogo;

			/// <summary>
			///		Gets or sets the <see cref="Catalogo"/> for this event.
			/// </summary>
			public Catalogo Catalogo
			{
				get { return _Catalogo; }
				set { _Catalogo = value; }
			}
							
		}
		#endregion Class Event Args
		#region Events

		/// <summary>
		///		Occurs whent the current entity of the list changes. 
		///		Clients can attach a <see cref="EventHandler">EventHandler</see> to this event.
		/// </summary>
		public event EventHandler<CatalogoDataGridViewEventArgs> CurrentEntityChanged;	
		
		#endregion Events	
		
		#region Private fields
			
		/// <summary>
		/// This represents the Catalogo entity.
		/// </summary>
		Catalogo _currentCatalogo;

		/// <summary>
		/// Protected so derived controls can reach the grid, binding and columns directly.
		/// </summary>
		protected DataGridView uxCatalogoDataGridView;
		protected ErrorProvider uxCatalogoErrorProvider;
		protected BindingSource uxCatalogoBindingSource;
		protected DataGridViewTextBoxColumn uxIdcatalogoDataGridViewColumn;
		protected DataGridViewTextBoxColumn uxDescripcionDataGridViewColumn;
		protected DataGridViewTextBoxColumn uxSufijoAaDataGridViewColumn;
		
		/// <summary>
		/// Holds list of Catalogo lists.
		/// </summary>
		private TList<Catalogo> _CatalogoList;

		System.ComponentModel.IContainer components;		
		#endregion Private fields
		
		#region Public methods

		/// <summary>
		/// Gets or sets the current CatalogoList for the current control context.
		/// </summary>
		[Category("Data")]
		public TList<Catalogo> CatalogoList
		{
			// Null until a list is assigned.
			get { return _CatalogoList; }
			set {
				_CatalogoList = value;
				// Clearing to null first forces a full rebind even when the same list instance is
				// assigned again.
				uxCatalogoBindingSource.DataSource = null;
				uxCatalogoBindingSource.DataSource = value;
				// Same reset for the grid, so it picks up the freshly reset binding source.
				uxCatalogoDataGridView.DataSource = null;
				uxCatalogoDataGridView.DataSource = uxCatalogoBindingSource;
				// Removing before adding keeps exactly one subscription however many times the
				// list is replaced; delegates to the same method compare equal, so the removal
				// matches.
				uxCatalogoBindingSource.CurrentItemChanged -= new EventHandler(OnCatalogoBindingSourceCurrentItemChanged);
				uxCatalogoBindingSource.CurrentItemChanged += new EventHandler(OnCatalogoBindingSourceCurrentItemChanged);
			}
		}

		private void OnCatalogoBindingSourceCurrentItemChanged(object sender, EventArgs e)
		{
			// Null when the list is empty or has no current position, or when the current item is
			// not a Catalogo.
			_currentCatalogo = uxCatalogoBindingSource.Current as Catalogo;
			if(_currentCatalogo != null)
			{
					_currentCatalogo.Validate();
			}
			
			// Raised even when there is no current entity, so subscribers must handle a null
			// Catalogo.
			OnCurrentEntityChanged();
		}

		/// <summary>
		/// Gets the current selected Catalogo.
		/// </summary>
		public Catalogo SelectedCatalogo
		{
			// Updated only by the current-item handler, so it stays null until the first selection
			// change after a list is assigned.
			get { return _currentCatalogo; }	
		}

	
		/// <summary>
		///  Gets a value indicating whether virtual mode is turned off and on for the DataGridView control.
		/// </summary>
		[System.ComponentModel.Category(".netTiers")]
		public bool VirtualMode
		{
			// Turning this on makes the grid fetch and store cell values through the
			// CellValueNeeded and CellValuePushed handlers instead of the data binding.
			get { return uxCatalogoDataGridView.VirtualMode;  }
			set { uxCatalogoDataGridView.VirtualMode =  value;  }
		}
	
		/// <summary>
		///  Gets a value indicating whether the user to add rows to the DataGridView control.
		/// </summary>
		[System.ComponentModel.Category(".netTiers")]
		public bool AllowUserToAddRows
		{
			get { return uxCatalogoDataGridView.AllowUserToAddRows;  }
			set { uxCatalogoDataGridView.AllowUserToAddRows =  value;  }
		}
	
		/// <summary>
		///  Gets a value indicating whether the user to delete rows to the DataGridView control.
		/// </summary>
		[System.ComponentModel.Category(".netTiers")]
		public bool AllowUserToDeleteRows
		{
			get { return uxCatalogoDataGridView.AllowUserToDeleteRows;  }
			set { uxCatalogoDataGridView.AllowUserToDeleteRows =  value;  }
		}
	
		/// <summary>
		///  Gets the DataGridView control.
		/// </summary>
		[System.ComponentModel.Category(".netTiers")]
		public DataGridView DataGridView
		{
			get { return uxCatalogoDataGridView;  }
		}
		
		/// <summary>
		///  Gets the columns of the DataGridView control.
		/// </summary>
		[System.ComponentModel.Category(".netTiers")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public DataGridViewColumnCollection Columns
		{
			get { return uxCatalogoDataGridView.Columns;  }
		}
		#endregion Public methods
		
		protected override void Dispose(bool disposing)
		{
			if (disposing && components != null)				
			{					
			components.Dispose();				
			}
			base.Dispose(disposing);
		}
		
			#region Code Generated By DataTools

	public CatalogoDataGridViewBase()
	{
	this.components = new System.ComponentModel.Container();

	this.uxCatalogoDataGridView = new System.Windows.Forms.DataGridView();
	this.uxCatalogoBindingSource = new System.Windows.Forms.BindingSource(this.components);
	this.uxCatalogoErrorProvider = new System.Windows.Forms.ErrorProvider(this.components);
	this.uxIdcatalogoDataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
	this.uxDescripcionDataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
	this.uxSufijoAaDataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();

	((System.ComponentModel.ISupportInitialize)(this.uxCatalogoDataGridView)).BeginInit();
	((System.ComponentModel.ISupportInitialize)(this.uxCatalogoBindingSource)).BeginInit();
	((System.ComponentModel.ISupportInitialize)(this.uxCatalogoErrorProvider)).BeginInit();
	this.SuspendLayout();

	// Error icons come from the binding source's items through IDataErrorInfo, so they appear only
	// for entity types that implement it.
	this.uxCatalogoErrorProvider.ContainerControl = this;
	this.uxCatalogoErrorProvider.DataSource = this.uxCatalogoBindingSource;
	// 
	// uxCatalogoDataGridView
	// 
	this.uxCatalogoDataGridView.AutoGenerateColumns = false;
	// AutoGenerateColumns is off, so only the three columns added below are shown, whatever
	// properties Catalogo has.
	this.uxCatalogoDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
	this.uxCatalogoDataGridView.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
            this.uxIdcatalogoDataGridViewColumn,
            this.uxDescripcionDataGridViewColumn,
            this.uxSufijoAaDataGridViewColumn});
	this.uxCatalogoDataGridView.Dock = System.Windows.Forms.DockStyle.Fill;
	this.uxCatalogoDataGridView.Location = new System.Drawing.Point(0, 0);
	this.uxCatalogoDataGridView.Name = "uxCatalogoDataGridView";
	this.uxCatalogoDataGridView.Size = new System.Drawing.Size(470, 300);
	this.uxCatalogoDataGridView.TabIndex = 0;
	this.uxCatalogoDataGridView.BackgroundColor = Color.WhiteSmoke;
	this.uxCatalogoDataGridView.EnableHeadersVisualStyles = false;
	// With any handler attached, the grid no longer shows its default error dialog for data
	// errors.
	this.uxCatalogoDataGridView.DataError += new DataGridViewDataErrorEventHandler(OnCatalogoDataGridViewDataError);
	this.uxCatalogoDataGridView.CellValueNeeded += new DataGridViewCellValueEventHandler(OnCatalogoDataGridViewCellValueNeeded);
	this.uxCatalogoDataGridView.CellValuePushed += new DataGridViewCellValueEventHandler(OnCatalogoDataGridViewCellValuePushed);
	// 
	// uxIdcatalogoDataGridViewColumn
	// 
	this.uxIdcatalogoDataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
	// DataPropertyName must match the Catalogo property name exactly, or the column stays empty
	// under data binding.
	this.uxIdcatalogoDataGridViewColumn.DataPropertyName = "Idcatalogo";
	this.uxIdcatalogoDataGridViewColumn.HeaderText = "Idcatalogo";
	// Column names are matched as strings in the virtual-mode handlers; renaming a column here
	// means changing those cases too.
	this.uxIdcatalogoDataGridViewColumn.Name = "uxIdcatalogoDataGridViewColumn";
	this.uxIdcatalogoDataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
	this.uxIdcatalogoDataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
	this.uxIdcatalogoDataGridViewColumn.ReadOnly = false;
	// 
	// uxDescripcionDataGridViewColumn
	// 
	this.uxDescripcionDataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
	this.uxDescripcionDataGridViewColumn.DataPropertyName = "Descripcion";
	this.uxDescripcionDataGridViewColumn.HeaderText = "Descripcion";
	this.uxDescripcionDataGridViewColumn.Name = "uxDescripcionDataGridViewColumn";
	this.uxDescripcionDataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
	this.uxDescripcionDataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
	this.uxDescripcionDataGridViewColumn.ReadOnly = false;
	// 
	// uxSufijoAaDataGridViewColumn
	// 
	this.uxSufijoAaDataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
	this.uxSufijoAaDataGridViewColumn.DataPropertyName = "SufijoAa";
	this.uxSufijoAaDataGridViewColumn.HeaderText = "SufijoAa";
	this.uxSufijoAaDataGridViewColumn.Name = "uxSufijoAaDataGridViewColumn";
	this.uxSufijoAaDataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
	this.uxSufijoAaDataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
	this.uxSufijoAaDataGridViewColumn.ReadOnly = false;

	
	this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
	this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
	this.Controls.Add(this.uxCatalogoDataGridView);
	this.Name = "CatalogoDataGridView";
	this.Size = new System.Drawing.Size(470, 300);
	((System.ComponentModel.ISupportInitialize)(this.uxCatalogoErrorProvider)).EndInit();
	((System.ComponentModel.ISupportInitialize)(this.uxCatalogoDataGridView)).EndInit();
	((System.ComponentModel.ISupportInitialize)(this.uxCatalogoBindingSource)).EndInit();
	this.ResumeLayout(false);

	}
			#endregion
			
		#region Events Trigger
		/// <summary>
		/// Fires the CurrentEntityChanged event.
		/// </summary>
		protected void OnCurrentEntityChanged()
		{
			// With no subscribers, no event args are created.
			if (CurrentEntityChanged != null)
			{
				CatalogoDataGridViewEventArgs e = new CatalogoDataGridViewEventArgs();
				e.Catalogo = _currentCatalogo;
				CurrentEntityChanged(this, e);
			}
		}
		#endregion Events Trigger

		#region Events Handlers
		
		/// <summary>
		///  This is called when an exception is thrown in the grid view..
		/// </summary>
		protected void OnCatalogoDataGridViewDataError(object sender, DataGridViewDataErrorEventArgs e)
		{
		}
		
		/// <summary>
		///  This is called when the grid view is populating.
		/// </summary>
		protected void OnCatalogoDataGridViewCellValueNeeded(object sender, DataGridViewCellValueEventArgs e)
		{
			// The column is identified by Name, not index, so reordering columns does not break
			// the mapping; a column not listed here leaves e.Value unset.
			switch (uxCatalogoDataGridView.Columns[e.ColumnIndex].Name)
			{
				case "uxIdcatalogoDataGridViewColumn":
					// The grid's RowIndex is used directly as the CatalogoList index, so the rows
					// must stay in list order.
					e.Value = CatalogoList[e.RowIndex].Idcatalogo;
				break;
				case "uxDescripcionDataGridViewColumn":
					e.Value = CatalogoList[e.RowIndex].Descripcion;
				break;
				case "uxSufijoAaDataGridViewColumn":
					e.Value = CatalogoList[e.RowIndex].SufijoAa;
				break;
			}
		}
		
		/// <summary>
		///  This is called when a cell value has been changed by the user.
		/// </summary>
		protected void OnCatalogoDataGridViewCellValuePushed(object sender, DataGridViewCellValueEventArgs e)
		{
			// Edited values are written straight into the entity in CatalogoList, not through the
			// binding source.
			switch (uxCatalogoDataGridView.Columns[e.ColumnIndex].Name)
			{
				case "uxIdcatalogoDataGridViewColumn":
					CatalogoList[e.RowIndex].Idcatalogo = (string) e.Value;
				break;
				case "uxDescripcionDataGridViewColumn":
					CatalogoList[e.RowIndex].Descripcion = (string) e.Value;
				break;
				case "uxSufijoAaDataGridViewColumn":
					CatalogoList[e.RowIndex].SufijoAa = (string) e.Value;
				break;
			}
		}
		#endregion Events Handlers
	}
}
