using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using System.Windows.Forms.Design;

using Privenex.ZaltanoAvisos.Entities;
using Privenex.ZaltanoAvisos.Data;
namespace Privenex.ZaltanoAvisos.Windows.Forms
{
	///<summary>
	/// This class is the abstract base control class for controling the AvisosTextos entities.
	///</summary>
	[DesignerCategoryAttribute("code")]
	public abstract class AvisosTextosDataGridViewBase : UserControl
	{
		///<summary>
		/// An event which is raised when the CurrentAvisosTextos entity changed.
		///</summary>
		public event EventHandler<AvisosTextosDataGridViewEventArgs> CurrentEntityChanged;
		
		private Privenex.ZaltanoAvisos.Entities.AvisosTextos _currentAvisosTextos;
		///<summary>
		/// A protected variable for the DataGridView property.
		/// <seealso cref="P:DataGridView"/>
		///</summary>
		protected System.Windows.Forms.DataGridView uxAvisosTextosDataGridView;
		///<summary>
		/// A protected field for the ErrorProvider property. 
		/// <seealso cref="P:ErrorProvider"/>
		///</summary>
		protected System.Windows.Forms.ErrorProvider uxAvisosTextosErrorProvider;
		///<summary>
		/// A protected field for the BindingSource property. 
		/// <seealso cref="P:BindingSource"/>
		///</summary>
		protected System.Windows.Forms.BindingSource uxAvisosTextosBindingSource;
		///<summary>
		/// A protected field for the IdDataGridViewColumn property. 
		/// <seealso cref="P:IdDataGridViewColumn"/>
		///</summary>
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxIdDataGridViewColumn;
		///<summary>
		/// A protected field for the TextoDataGridViewColumn property. 
		/// <seealso cref="P:TextoDataGridViewColumn"/>
		///</summary>
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxTextoDataGridViewColumn;
		
		///<summary>
		/// List of AvisosTextos entities.
		///</summary>
		private Privenex.ZaltanoAvisos.Entities.TList<Privenex.ZaltanoAvisos.Entities.AvisosTextos> _AvisosTextosList;
		
		
		#region Dispose
		// Required designer variable.  
		private System.ComponentModel.IContainer components = null;


		///<summary>
		///Clean up any resources being used.
		///</summary>
		protected override void Dispose(bool disposing)
		{
			if (disposing && (components != null))
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}
		#endregion
		
		///<summary>
		/// Gets or sets a list of AvisosTextos objects.
		///</summary>
		[Category("Data")]
		public Privenex.ZaltanoAvisos.Entities.TList<Privenex.ZaltanoAvisos.Entities.AvisosTextos> AvisosTextosList
		{
			get
			{
				return _AvisosTextosList;
			}
			set
			{
				_AvisosTextosList = value;
				this.uxAvisosTextosBindingSource.DataSource = null;
				this.uxAvisosTextosBindingSource.DataSource = value;
				this.uxAvisosTextosDataGridView.DataSource = null;
				this.uxAvisosTextosDataGridView.DataSource = this.uxAvisosTextosBindingSource;
				this.uxAvisosTextosBindingSource.CurrentItemChanged -= new EventHandler(OnAvisosTextosBindingSourceCurrentItemChanged);
				this.uxAvisosTextosBindingSource.CurrentItemChanged += new EventHandler(OnAvisosTextosBindingSourceCurrentItemChanged);
			}
		}
		
		private void OnAvisosTextosBindingSourceCurrentItemChanged(object sender, EventArgs e)
		{
			this._currentAvisosTextos = this.uxAvisosTextosBindingSource.Current as Privenex.ZaltanoAvisos.Entities.AvisosTextos;
			 
			if (this._currentAvisosTextos != null)
				this._currentAvisosTextos.Validate();
			
			OnCurrentEntityChanged();
		}
		
		///<summary>
		/// Gets the currently selected AvisosTextos object.
		///</summary>
		public Privenex.ZaltanoAvisos.Entities.AvisosTextos SelectedAvisosTextos
		{
			get { return _currentAvisosTextos; }
		}
		
		///<summary>
		/// Gets or sets the VirtualMode property.
		///</summary>
		[Category(".netTiers")]
		public bool VirtualMode
		{
			get { return this.uxAvisosTextosDataGridView.VirtualMode; }
			set { this.uxAvisosTextosDataGridView.VirtualMode = value; }
		}
		
		///<summary>
		/// Gets or sets the AllowUserToAddRows value.
		///</summary>
		[Category(".netTiers")]
		public bool AllowUserToAddRows
		{
			get { return this.uxAvisosTextosDataGridView.AllowUserToAddRows; }
			set { this.uxAvisosTextosDataGridView.AllowUserToAddRows = value; }
		}
		///<summary>
		/// Gets or sets the AllowUserToDeleteRows value.
		///</summary>
		[Category(".netTiers")]
		public bool AllowUserToDeleteRows
		{
			get { return this.uxAvisosTextosDataGridView.AllowUserToDeleteRows; }
			set { this.uxAvisosTextosDataGridView.AllowUserToDeleteRows = value; }
		}
		
		///<summary>
		/// Gets the DataGridView.
		///</summary>
		[Category(".netTiers")]
		public DataGridView DataGridView
		{
			get { return this.uxAvisosTextosDataGridView; }
		}
		
		///<summary>
		/// Gets the DataGridView columns.
		///</summary>
		[Category(".netTiers"), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public DataGridViewColumnCollection Columns
		{
			get { return this.uxAvisosTextosDataGridView.Columns; }
		}
		
		///<summary>
		/// Initializes a new instance of the AvisosTextosDataGridViewBase class.
		///</summary>
		public AvisosTextosDataGridViewBase()
		{
			this.components = new System.ComponentModel.Container();
			this.uxAvisosTextosDataGridView = new System.Windows.Forms.DataGridView();
			this.uxAvisosTextosBindingSource = new System.Windows.Forms.BindingSource(components);
			this.uxAvisosTextosErrorProvider = new ErrorProvider(components);
			this.uxIdDataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.uxTextoDataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			((System.ComponentModel.ISupportInitialize)(this.uxAvisosTextosDataGridView)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.uxAvisosTextosBindingSource)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.uxAvisosTextosErrorProvider)).BeginInit();
			this.SuspendLayout();
			// uxAvisosTextosErrorProvider
			this.uxAvisosTextosErrorProvider.ContainerControl = this;
			this.uxAvisosTextosErrorProvider.DataSource = this.uxAvisosTextosBindingSource;
			// uxAvisosTextosDataGridView
			this.uxAvisosTextosDataGridView.AutoGenerateColumns = false;
			this.uxAvisosTextosDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
			this.uxAvisosTextosDataGridView.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
				this.uxIdDataGridViewColumn, 
				this.uxTextoDataGridViewColumn});
			this.uxAvisosTextosDataGridView.Dock = System.Windows.Forms.DockStyle.Fill;
			this.uxAvisosTextosDataGridView.Location = new System.Drawing.Point(0, 0);
			this.uxAvisosTextosDataGridView.Name = "uxAvisosTextosDataGridView";
			this.uxAvisosTextosDataGridView.Size = new System.Drawing.Size(470, 300);
			this.uxAvisosTextosDataGridView.TabIndex = 0;
			this.uxAvisosTextosDataGridView.BackgroundColor = System.Drawing.Color.WhiteSmoke;
			this.uxAvisosTextosDataGridView.EnableHeadersVisualStyles = false;
			this.uxAvisosTextosDataGridView.DataError += new System.Windows.Forms.DataGridViewDataErrorEventHandler(this.OnAvisosTextosDataGridViewDataError);
			this.uxAvisosTextosDataGridView.CellValueNeeded += new System.Windows.Forms.DataGridViewCellValueEventHandler(this.OnAvisosTextosDataGridViewCellValueNeeded);
			this.uxAvisosTextosDataGridView.CellValuePushed += new System.Windows.Forms.DataGridViewCellValueEventHandler(this.OnAvisosTextosDataGridViewCellValuePushed);
			this.uxIdDataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
			this.uxIdDataGridViewColumn.DataPropertyName = "Id";
			this.uxIdDataGridViewColumn.HeaderText = "Id";
			this.uxIdDataGridViewColumn.Name = "uxIdDataGridViewColumn";
			this.uxIdDataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.uxIdDataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			this.uxIdDataGridViewColumn.ReadOnly = true;
			this.uxTextoDataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
			this.uxTextoDataGridViewColumn.DataPropertyName = "Texto";
			this.uxTextoDataGridViewColumn.HeaderText = "Texto";
			this.uxTextoDataGridViewColumn.Name = "uxTextoDataGridViewColumn";
			this.uxTextoDataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.uxTextoDataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			this.uxTextoDataGridViewColumn.ReadOnly = false;
			// AvisosTextosDataGridView
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.Controls.Add(this.uxAvisosTextosDataGridView);
			this.Name = "AvisosTextosDataGridView";
			this.Size = new System.Drawing.Size(470, 300);
			((System.ComponentModel.ISupportInitialize)(this.uxAvisosTextosErrorProvider)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.uxAvisosTextosDataGridView)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.uxAvisosTextosBindingSource)).EndInit();
			this.ResumeLayout(false);
		}
		
		///<summary>
		/// Raises the <see cref="CurrentEntityChanged"/> event.
		///</summary>
		protected void OnCurrentEntityChanged()
		{
			if (this.CurrentEntityChanged != null)
			{
				AvisosTextosDataGridViewEventArgs  e = new AvisosTextosDataGridViewEventArgs();
				e.AvisosTextos = this._currentAvisosTextos;
				this.CurrentEntityChanged(this, e);
			}
		}

		protected void OnAvisosTextosDataGridViewDataError(object sender, DataGridViewDataErrorEventArgs e)
		{
		}
		
		
		protected void OnAvisosTextosDataGridViewCellValueNeeded(object sender, System.Windows.Forms.DataGridViewCellValueEventArgs e)
		{
			switch(this.uxAvisosTextosDataGridView.Columns[e.ColumnIndex].Name)
			{
				case "uxIdDataGridViewColumn":
					e.Value = this.AvisosTextosList[e.RowIndex].Id;
					break;
				case "uxTextoDataGridViewColumn":
					e.Value = this.AvisosTextosList[e.RowIndex].Texto;
					break;
			}
		}
		
		protected void OnAvisosTextosDataGridViewCellValuePushed(object sender, System.Windows.Forms.DataGridViewCellValueEventArgs e)
		{
			switch(this.uxAvisosTextosDataGridView.Columns[e.ColumnIndex].Name)
			{
				case "uxIdDataGridViewColumn":
					this.AvisosTextosList[e.RowIndex].Id = (int)e.Value;
					break;
				case "uxTextoDataGridViewColumn":
					this.AvisosTextosList[e.RowIndex].Texto = (string)e.Value;
					break;
			}
		}
		
		
		///<summary>
		/// Provides data for the AvisosTextos events.
		///</summary>
		public class AvisosTextosDataGridViewEventArgs : EventArgs
		{
			private Privenex.ZaltanoAvisos.Entities.AvisosTextos _AvisosTextos;
			/// <summary>
			/// Gets or sets the current AvisosTextos entity.
			/// </summary>
			public Privenex.ZaltanoAvisos.Entities.AvisosTextos AvisosTextos
			{
				get {return  _AvisosTextos; }
				set {_AvisosTextos = value; }
			}
		}
	}
}
