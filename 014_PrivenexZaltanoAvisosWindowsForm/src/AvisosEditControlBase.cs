namespace Privenex.ZaltanoAvisos.Windows.Forms
{
	#region Using Directives
	using System;
	using System.Linq;
	using System.Drawing;
	using System.Windows.Forms;
	using System.ComponentModel;

	using Privenex.ZaltanoAvisos.Entities;
	using Privenex.ZaltanoAvisos.Data;
	#endregion

	/// <summary>
	/// Represents a Avisos object.
	/// Provides a User Interface for the database table Avisos.
	/// <para>
	/// U would place this control on a from to add, update or view a Avisos object.
	/// </para> 
	/// <para>
	/// Avisos - Avisos compradique e vendedores
	/// </para>
	/// </summary>
	[DesignerCategory("code")]
	public abstract class AvisosEditControlBase : System.Windows.Forms.UserControl
	{	
		#region Declarations
		protected System.Windows.Forms.ErrorProvider uxErrorProvider;
		protected System.Windows.Forms.BindingSource uxBindingSource;
		protected System.Windows.Forms.TextBox uxId;
		protected System.Windows.Forms.Label uxIdLabel;
		protected System.Windows.Forms.TextBox uxCatalogo;
		protected System.Windows.Forms.Label uxCatalogoLabel;
		protected System.Windows.Forms.TextBox uxArticulo;
		protected System.Windows.Forms.Label uxArticuloLabel;
		protected System.Windows.Forms.TextBox uxNcm;
		protected System.Windows.Forms.Label uxNcmLabel;
		protected System.Windows.Forms.TextBox uxPaisorigen;
		protected System.Windows.Forms.Label uxPaisorigenLabel;
		protected System.Windows.Forms.ComboBox uxIdAvisosTextos;
		protected System.Windows.Forms.Label uxIdAvisosTextosLabel;

		private System.ComponentModel.IContainer components;

		#region Entity
		
		private Privenex.ZaltanoAvisos.Entities.Avisos _Avisos;

		/// <summary>
		/// Gets or sets the Avisos object to bind to the control.
		/// </summary>
		/// <value>The Avisos object to bind to the control.</value> 
		public Privenex.ZaltanoAvisos.Entities.Avisos Avisos
		{
			get
			{
				return this._Avisos;
			}

			set
			{
				this._Avisos = value;
				// Assigning null stores null, but the binding source and control bindings stay as
				// they were.
				if (value != null)
				{
					// The data source is set before BindControls so that the new bindings attach
					// to the current entity.
					this.uxBindingSource.DataSource = value;	
					BindControls();			
				}
			}
		}

		/// <summary>
		/// Each field's old binding is cleared before a new one is added, because the framework
		/// refuses a second binding to the same control property. This lets the Avisos setter run
		/// any number of times.
		/// </summary>
		private void BindControls()
		{
			this.uxId.DataBindings.Clear();
			// OnPropertyChanged writes to the entity on every change to the control, not only when
			// focus leaves it. Formatting is on so Id and other non-text values convert to and
			// from text.
			this.uxId.DataBindings.Add("Text", this.uxBindingSource, "Id", true, DataSourceUpdateMode.OnPropertyChanged);
			this.uxCatalogo.DataBindings.Clear();
			this.uxCatalogo.DataBindings.Add("Text", this.uxBindingSource, "Catalogo", true, DataSourceUpdateMode.OnPropertyChanged);
			this.uxArticulo.DataBindings.Clear();
			this.uxArticulo.DataBindings.Add("Text", this.uxBindingSource, "Articulo", true, DataSourceUpdateMode.OnPropertyChanged);
			this.uxNcm.DataBindings.Clear();
			this.uxNcm.DataBindings.Add("Text", this.uxBindingSource, "Ncm", true, DataSourceUpdateMode.OnPropertyChanged);
			this.uxPaisorigen.DataBindings.Clear();
			this.uxPaisorigen.DataBindings.Add("Text", this.uxBindingSource, "Paisorigen", true, DataSourceUpdateMode.OnPropertyChanged);
			this.uxIdAvisosTextos.DataBindings.Clear();
			// The combo binds SelectedValue, which maps to the list item's "Id" through
			// ValueMember. The stored IdAvisosTextos is a key, while "Texto" is only what the user
			// sees.
			this.uxIdAvisosTextos.DataBindings.Add("SelectedValue", this.uxBindingSource, "IdAvisosTextos", true, DataSourceUpdateMode.OnPropertyChanged);
		}
		#endregion
		
		#region Foreign Keys
		private Privenex.ZaltanoAvisos.Entities.TList<AvisosTextos> _IdAvisosTextosList;
		private bool _allowNewItemInIdAvisosTextosList = false;
		#endregion
		
		#endregion Declarations

		#region Constructors
		
		/// <summary>
		/// Initializes a new instance of the <see cref="AvisosEditControlBase"/> class.
		/// </summary>
		public AvisosEditControlBase():base()
		{
			InitializeComponent();
		
			// This is subscribed after InitializeComponent because uxBindingSource is created
			// there.
			uxBindingSource.CurrentItemChanged += new System.EventHandler(uxBindingSource_currentItemChanged);
			ErrorProviderDataSource.Attach(this.uxErrorProvider);

		}
		
		private void uxBindingSource_currentItemChanged(object sender, System.EventArgs e)
		{
			// Revalidate all values when switching from/to dirty object
			if (this._Avisos != null)
			{
				// Validate refreshes the entity's error state on each current-item change.
				// uxErrorProvider reads the same binding source, so field error icons follow.
				// Nothing runs while no entity is assigned.
				this._Avisos.Validate();
			}
		}
		#endregion Constructors

		#region Methods
		
		/// <summary>
		/// Requried by the Designer - This method contains the code generated by the designer and is
		/// recreated by the designer so don't make any modifications by yourself that can be destroyed.
		/// </summary>
		public void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			this.uxErrorProvider = new System.Windows.Forms.ErrorProvider(this.components);
			this.uxBindingSource = new System.Windows.Forms.BindingSource(this.components);
			this.uxId = new System.Windows.Forms.TextBox();
			this.uxIdLabel = new System.Windows.Forms.Label();
			this.uxCatalogo = new System.Windows.Forms.TextBox();
			this.uxCatalogoLabel = new System.Windows.Forms.Label();
			this.uxArticulo = new System.Windows.Forms.TextBox();
			this.uxArticuloLabel = new System.Windows.Forms.Label();
			this.uxNcm = new System.Windows.Forms.TextBox();
			this.uxNcmLabel = new System.Windows.Forms.Label();
			this.uxPaisorigen = new System.Windows.Forms.TextBox();
			this.uxPaisorigenLabel = new System.Windows.Forms.Label();
			this.uxIdAvisosTextos = new System.Windows.Forms.ComboBox();
			this.uxIdAvisosTextosLabel = new System.Windows.Forms.Label();

			((System.ComponentModel.ISupportInitialize)(this.uxBindingSource)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.uxErrorProvider)).BeginInit();
			this.SuspendLayout();
			
			// uxErrorProvider
			this.uxErrorProvider.ContainerControl = this;
			this.uxErrorProvider.DataSource = this.uxBindingSource;

			 // uxIdLabel
			this.uxIdLabel.Name = "uxIdLabel";
			this.uxIdLabel.Text = "Id:";
			this.uxIdLabel.Location = new System.Drawing.Point(3,0);			
			this.Controls.Add(this.uxIdLabel);

			// uxId
			this.uxId.Name = "uxId";
			this.uxId.ReadOnly = true;
			this.uxId.Location = new System.Drawing.Point(160,0);			
			this.Controls.Add(this.uxId);

			 // uxCatalogoLabel
			this.uxCatalogoLabel.Name = "uxCatalogoLabel";
			this.uxCatalogoLabel.Text = "Catalogo:";
			this.uxCatalogoLabel.Location = new System.Drawing.Point(3,26);			
			this.Controls.Add(this.uxCatalogoLabel);

			// uxCatalogo
			this.uxCatalogo.Name = "uxCatalogo";
			this.uxCatalogo.Width = 250;
			this.uxCatalogo.MaxLength = 20;
			this.uxCatalogo.Location = new System.Drawing.Point(160,26);			
			this.Controls.Add(this.uxCatalogo);

			 // uxArticuloLabel
			this.uxArticuloLabel.Name = "uxArticuloLabel";
			this.uxArticuloLabel.Text = "Articulo:";
			this.uxArticuloLabel.Location = new System.Drawing.Point(3,52);			
			this.Controls.Add(this.uxArticuloLabel);

			// uxArticulo
			this.uxArticulo.Name = "uxArticulo";
			this.uxArticulo.Width = 250;
			this.uxArticulo.MaxLength = 80;
			this.uxArticulo.Location = new System.Drawing.Point(160,52);			
			this.Controls.Add(this.uxArticulo);

			 // uxNcmLabel
			this.uxNcmLabel.Name = "uxNcmLabel";
			this.uxNcmLabel.Text = "Ncm:";
			this.uxNcmLabel.Location = new System.Drawing.Point(3,78);			
			this.Controls.Add(this.uxNcmLabel);

			// uxNcm
			this.uxNcm.Name = "uxNcm";
			this.uxNcm.Width = 250;
			this.uxNcm.MaxLength = 15;
			this.uxNcm.Location = new System.Drawing.Point(160,78);			
			this.Controls.Add(this.uxNcm);

			 // uxPaisorigenLabel
			this.uxPaisorigenLabel.Name = "uxPaisorigenLabel";
			this.uxPaisorigenLabel.Text = "Paisorigen:";
			this.uxPaisorigenLabel.Location = new System.Drawing.Point(3,104);			
			this.Controls.Add(this.uxPaisorigenLabel);

			// uxPaisorigen
			this.uxPaisorigen.Name = "uxPaisorigen";
			this.uxPaisorigen.Width = 250;
			this.uxPaisorigen.MaxLength = 5;
			this.uxPaisorigen.Location = new System.Drawing.Point(160,104);			
			this.Controls.Add(this.uxPaisorigen);

			 // uxIdAvisosTextosLabel
			this.uxIdAvisosTextosLabel.Name = "uxIdAvisosTextosLabel";
			this.uxIdAvisosTextosLabel.Text = "Id Avisos Textos:";
			this.uxIdAvisosTextosLabel.Location = new System.Drawing.Point(3,130);			
			this.Controls.Add(this.uxIdAvisosTextosLabel);

			// uxIdAvisosTextos
			this.uxIdAvisosTextos.Name = "uxIdAvisosTextos";
			this.uxIdAvisosTextos.Location = new System.Drawing.Point(160,130);			
			this.Controls.Add(this.uxIdAvisosTextos);
			this.uxIdAvisosTextos.DisplayMember = "Texto";
			this.uxIdAvisosTextos.ValueMember = "Id";

			// AvisosEditControl
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.AutoScroll = true;
			
			this.Name = "AvisosEditControlBase";
			this.Size = new System.Drawing.Size(478, 311);

			((System.ComponentModel.ISupportInitialize)(this.uxErrorProvider)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.uxBindingSource)).EndInit();
			
			this.ResumeLayout(false);
			this.PerformLayout();
		}

		#endregion Methods

		#region Properties
		#region ComboBoxLists
		
		/// <summary>
		/// Gets or sets the IdAvisosTextos List.
		/// </summary>
		/// <value>Binds the list of IdAvisosTextos to the combobox.</value>
		[Category("ComboBox BindingSources")]
		public Privenex.ZaltanoAvisos.Entities.TList<AvisosTextos> IdAvisosTextosList
		{
			get
			{
				return this._IdAvisosTextosList;
			}
			
			set
			{
				this._IdAvisosTextosList = value;	
				// Clearing DataSource first makes the combo rebind even when the same list
				// instance is assigned again, so it picks up the list's current contents.
				this.uxIdAvisosTextos.DataSource = null; 
				this.uxIdAvisosTextos.DataSource = value; 
			}
		}

		/// <summary>
		/// When false (the default), the combo is limited to items in IdAvisosTextosList.
		/// </summary>
		[Description("Indicates if end user can add a new item in the combobox. an event will be thrown then.")]
		[Category(".netTiers")]
		public bool AllowNewItemInIdAvisosTextosList
		{
			get
			{
				return this._allowNewItemInIdAvisosTextosList;
			}
			
			set
			{
				this._allowNewItemInIdAvisosTextosList = value;
				// Sets the combobox's style
				this.uxIdAvisosTextos.DropDownStyle = (value ? ComboBoxStyle.DropDown : ComboBoxStyle.DropDownList);
			}
		}
		#endregion ComboBoxLists
		#region Visible and Enabled Properties

		/// <summary>
		/// Gets or sets the Id property's Visible property
		/// </summary> 
		[Category(".netTiers")]
		[Description("Set Visible property for related controls.")]
		public bool uxIdVisible
		{
			set
			{
				// sets the controls belonging to the Id property
				this.uxIdLabel.Visible = value;
				// The label is hidden and shown together with its field. The getter reports only
				// the field.
				this.uxId.Visible = value;
			}
			
			get
			{
				return this.uxId.Visible;
			}
		}	

		/// <summary>
		/// Gets or sets the Id property's Enabled property
		/// </summary>
		[Description("Set Enabled property for related controls.")]
		[Category(".netTiers")]
		public bool uxIdEnabled
		{
			get
			{
				return this.uxId.Enabled;
			}
			
			set
			{
				// Only the field is disabled. Its label keeps its state.
				this.uxId.Enabled = value;
			}
		}	

		/// <summary>
		/// Gets or sets the Catalogo property's Visible property
		/// </summary> 
		[Category(".netTiers")]
		[Description("Set Visible property for related controls.")]
		public bool uxCatalogoVisible
		{
			set
			{
				// sets the controls belonging to the Catalogo property
				this.uxCatalogoLabel.Visible = value;
				this.uxCatalogo.Visible = value;
			}
			
			get
			{
				return this.uxCatalogo.Visible;
			}
		}	

		/// <summary>
		/// Gets or sets the Catalogo property's Enabled property
		/// </summary>
		[Description("Set Enabled property for related controls.")]
		[Category(".netTiers")]
		public bool uxCatalogoEnabled
		{
			get
			{
				return this.uxCatalogo.Enabled;
			}
			
			set
			{
				this.uxCatalogo.Enabled = value;
			}
		}	

		/// <summary>
		/// Gets or sets the Articulo property's Visible property
		/// </summary> 
		[Description("Set Visible property for related controls.")]
		[Category(".netTiers")]
		public bool uxArticuloVisible
		{
			set
			{
				// sets the controls belonging to the Articulo property
				this.uxArticuloLabel.Visible = value;
				this.uxArticulo.Visible = value;
			}
			
			get
			{
				return this.uxArticulo.Visible;
			}
		}	

		/// <summary>
		/// Gets or sets the Articulo property's Enabled property
		/// </summary>
		[Description("Set Enabled property for related controls.")]
		[Category(".netTiers")]
		public bool uxArticuloEnabled
		{
			get
			{
				return this.uxArticulo.Enabled;
			}
			
			set
			{
				this.uxArticulo.Enabled = value;
			}
		}	

		/// <summary>
		/// Gets or sets the Ncm property's Visible property
		/// </summary> 
		[Description("Set Visible property for related controls.")]
		[Category(".netTiers")]
		public bool uxNcmVisible
		{
			set
			{
				// sets the controls belonging to the Ncm property
				this.uxNcmLabel.Visible = value;
				this.uxNcm.Visible = value;
			}
			
			get
			{
				return this.uxNcm.Visible;
			}
		}	

		/// <summary>
		/// Gets or sets the Ncm property's Enabled property
		/// </summary>
		[Category(".netTiers")]
		[Description("Set Enabled property for related controls.")]
		public bool uxNcmEnabled
		{
			get
			{
				return this.uxNcm.Enabled;
			}
			
			set
			{
				this.uxNcm.Enabled = value;
			}
		}	

		/// <summary>
		/// Gets or sets the Paisorigen property's Visible property
		/// </summary> 
		[Description("Set Visible property for related controls.")]
		[Category(".netTiers")]
		public bool uxPaisorigenVisible
		{
			set
			{
				// sets the controls belonging to the Paisorigen property
				this.uxPaisorigenLabel.Visible = value;
				this.uxPaisorigen.Visible = value;
			}
			
			get
			{
				return this.uxPaisorigen.Visible;
			}
		}	

		/// <summary>
		/// Gets or sets the Paisorigen property's Enabled property
		/// </summary>
		[Category(".netTiers")]
		[Description("Set Enabled property for related controls.")]
		public bool uxPaisorigenEnabled
		{
			get
			{
				return this.uxPaisorigen.Enabled;
			}
			
			set
			{
				this.uxPaisorigen.Enabled = value;
			}
		}	

		/// <summary>
		/// Gets or sets the IdAvisosTextos property's Visible property
		/// </summary> 
		[Category(".netTiers")]
		[Description("Set Visible property for related controls.")]
		public bool uxIdAvisosTextosVisible
		{
			set
			{
				// sets the controls belonging to the IdAvisosTextos property
				this.uxIdAvisosTextosLabel.Visible = value;
				this.uxIdAvisosTextos.Visible = value;
			}
			
			get
			{
				return this.uxIdAvisosTextos.Visible;
			}
		}	

		/// <summary>
		/// Gets or sets the IdAvisosTextos property's Enabled property
		/// </summary>
		[Description("Set Enabled property for related controls.")]
		[Category(".netTiers")]
		public bool uxIdAvisosTextosEnabled
		{
			get
			{
				return this.uxIdAvisosTextos.Enabled;
			}
			
			set
			{
				this.uxIdAvisosTextos.Enabled = value;
			}
		}	
	#endregion Visible and Enabled Properties
	#endregion Properties
	
        #region Cleanup
		/// <summary>
        /// Clean up any resources being used.
        /// </summary>
		protected override void Dispose(bool disposing)
		{
			// components owns uxErrorProvider and uxBindingSource. Child controls are released by
			// the base Dispose.
			if (disposing && components != null)
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}
		#endregion Cleanup
	}
}
