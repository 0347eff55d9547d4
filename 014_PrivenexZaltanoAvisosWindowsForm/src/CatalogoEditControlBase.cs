/*
 * Abstract user control that edits one Catalogo entity through three text boxes bound to a
 * BindingSource. Assigning the Catalogo property makes the entity the binding source's data and
 * rebuilds the text box bindings. Each text box writes back to the entity as its text changes.
 * When the binding source reports a change to its current item, the entity's Validate method runs.
 * The error provider reads that same binding source, so its error marks sit beside the bound
 * controls.
 */
using System;
using System.Windows.Forms;
using System.Drawing;
using System.ComponentModel;
using Privenex.ZaltanoAvisos.Entities;
using Privenex.ZaltanoAvisos.Data;

namespace Privenex.ZaltanoAvisos.Windows.Forms
{	
	/// <summary>
	/// An abstract base class for the <see cref="CatalogoEditControl"/> class.
	/// </summary>
	///	<remarks>
	///	Represents a user interface to enable the editing of properties of the <see cref='Catalogo"/> class.
	///	</remarks>
	[System.ComponentModel.DesignerCategoryAttribute("code")]
	public abstract class CatalogoEditControlBase : System.Windows.Forms.UserControl
	{
		/// <summary>
		/// Both components are created and wired in InitializeComponent, and the container in
		/// components owns them.
		/// </summary>
		protected System.Windows.Forms.ErrorProvider uxErrorProvider;
		protected System.Windows.Forms.BindingSource uxBindingSource;
		protected System.Windows.Forms.TextBox uxIdcatalogo;
		protected System.Windows.Forms.Label uxIdcatalogoLabel;
		protected System.Windows.Forms.TextBox uxDescripcion;
		protected System.Windows.Forms.Label uxDescripcionLabel;
		protected System.Windows.Forms.TextBox uxSufijoAa;
		protected System.Windows.Forms.Label uxSufijoAaLabel;

		#region Private fields
			
		/// <summary>
		/// This represents the Catalogo entity.
		/// </summary>
		Catalogo _Catalogo;

		System.ComponentModel.IContainer components;		
		#endregion Private fields

		#region Public methods

		/// <summary>
		/// Gets or sets the current [Catalogo] entity.
		/// </summary>
		public Catalogo Catalogo 
		{
			get { return _Catalogo; }
			set 
			{
				// A null value clears only the field; the binding source and text boxes stay
				// attached to the previous entity.
				_Catalogo = value;
				if (value != null)
				{
					uxBindingSource.DataSource = value;
					BindControls();
				}
			}
		}
		
		#endregion Public methods

		#region Private methods
		/// <summary>
		/// This bind controls to data object.
		/// </summary>
		private void BindControls()
		{
	 // Each binding is cleared before it is re-added because BindControls runs on every non-null
	 // assignment, and WinForms rejects a second binding to the same Text property.
	 // OnPropertyChanged pushes each edit into the entity at once rather than on leaving the box.
	 uxIdcatalogo.DataBindings.Clear();
			uxIdcatalogo.DataBindings.Add("Text", uxBindingSource, "Idcatalogo", true, DataSourceUpdateMode.OnPropertyChanged);
	 uxDescripcion.DataBindings.Clear();
			uxDescripcion.DataBindings.Add("Text", uxBindingSource, "Descripcion", true, DataSourceUpdateMode.OnPropertyChanged);
	 uxSufijoAa.DataBindings.Clear();
			uxSufijoAa.DataBindings.Add("Text", uxBindingSource, "SufijoAa", true, DataSourceUpdateMode.OnPropertyChanged);
		}
		
		#endregion Private methods
		
		#region Constructor
			
		/// <summary>
		/// Creates an instance of the <see cref="CatalogoEditControl"/> class.
		/// </summary>
		public CatalogoEditControlBase()
		{
			// InitializeComponent must run first, since it creates uxBindingSource and
			// uxErrorProvider that the next two lines use.
			InitializeComponent();
			uxBindingSource.CurrentItemChanged += new EventHandler(uxBindingSource_currentItemChanged);
			ErrorProviderDataSource.Attach(this.uxErrorProvider);
		}
		
		#endregion Constructor

		private void uxBindingSource_currentItemChanged(object sender, EventArgs e)
		{
			// The handler can fire before any entity is assigned, so validation is skipped while
			// the field is null.
			if (_Catalogo != null)
			{
					_Catalogo.Validate();
			}
		}
		
	#region Windows Forms Designer Generated Code 
	/// <summary>
	/// Labels sit at x 3 and text boxes at x 160, with rows 26 pixels apart; MaxLength caps the
	/// boxes at 20, 100 and 20 characters.
	/// </summary>
	public void InitializeComponent()
	{
	this.components = new System.ComponentModel.Container();
	this.uxErrorProvider = new System.Windows.Forms.ErrorProvider(this.components);
	this.uxBindingSource = new System.Windows.Forms.BindingSource(this.components);
	this.uxIdcatalogo = new System.Windows.Forms.TextBox();
	this.uxIdcatalogoLabel = new System.Windows.Forms.Label();
	this.uxDescripcion = new System.Windows.Forms.TextBox();
	this.uxDescripcionLabel = new System.Windows.Forms.Label();
	this.uxSufijoAa = new System.Windows.Forms.TextBox();
	this.uxSufijoAaLabel = new System.Windows.Forms.Label();
	((System.ComponentModel.ISupportInitialize)(uxBindingSource)).BeginInit();
	((System.ComponentModel.ISupportInitialize)(uxErrorProvider)).BeginInit();
	this.SuspendLayout();
	// 
	// uxErrorProvider
	// 
	this.uxErrorProvider.ContainerControl = this;
	this.uxErrorProvider.DataSource = uxBindingSource;
	// 
	// uxIdcatalogoLabel
	// 
	this.uxIdcatalogoLabel.Name = "uxIdcatalogoLabel";
	this.uxIdcatalogoLabel.Text = "Idcatalogo:";
	this.uxIdcatalogoLabel.Location = new System.Drawing.Point( 3, 0 );
	this.Controls.Add(this.uxIdcatalogoLabel);
	// 
	// uxIdcatalogo
	// 
	this.uxIdcatalogo.Name = "uxIdcatalogo";
	this.uxIdcatalogo.Width = 250;
	this.uxIdcatalogo.MaxLength = 20;
	this.uxIdcatalogo.Location = new System.Drawing.Point( 160, 0 );
	this.Controls.Add(this.uxIdcatalogo);
	// 
	// uxDescripcionLabel
	// 
	this.uxDescripcionLabel.Name = "uxDescripcionLabel";
	this.uxDescripcionLabel.Text = "Descripcion:";
	this.uxDescripcionLabel.Location = new System.Drawing.Point( 3, 26 );
	this.Controls.Add(this.uxDescripcionLabel);
	// 
	// uxDescripcion
	// 
	this.uxDescripcion.Name = "uxDescripcion";
	this.uxDescripcion.Width = 250;
	this.uxDescripcion.MaxLength = 100;
	this.uxDescripcion.Location = new System.Drawing.Point( 160, 26 );
	this.Controls.Add(this.uxDescripcion);
	// 
	// uxSufijoAaLabel
	// 
	this.uxSufijoAaLabel.Name = "uxSufijoAaLabel";
	this.uxSufijoAaLabel.Text = "Sufijo Aa:";
	this.uxSufijoAaLabel.Location = new System.Drawing.Point( 3, 52 );
	this.Controls.Add(this.uxSufijoAaLabel);
	// 
	// uxSufijoAa
	// 
	this.uxSufijoAa.Name = "uxSufijoAa";
	this.uxSufijoAa.Width = 250;
	this.uxSufijoAa.MaxLength = 20;
	this.uxSufijoAa.Location = new System.Drawing.Point( 160, 52 );
	this.Controls.Add(this.uxSufijoAa);

	this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
	this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
	this.AutoScroll = true;
	this.Name = "CatalogoEditControlBase";
	this.Size = new System.Drawing.Size(478, 311);
	((System.ComponentModel.ISupportInitialize)(uxErrorProvider)).EndInit();
	((System.ComponentModel.ISupportInitialize)(uxBindingSource)).EndInit();
	this.ResumeLayout(false);
	this.PerformLayout();

	}
	#endregion

	#region Properties

	/// <summary>
	/// Gets or sets visible property for uxIdcatalogo and related controls.
	/// </summary>
	[Category(".netTiers"), Description("Set Visible property for related controls.")]
	public bool uxIdcatalogoVisible 
	{
		get { return uxIdcatalogo.Visible; }
		set 
		{ 
			// The label follows the text box's visibility, but the getter reads only the text box.
			uxIdcatalogoLabel.Visible = value;
			uxIdcatalogo.Visible = value;
		}
	}


	/// <summary>
	/// Gets or sets Enabled property for uxIdcatalogo and related controls.
	/// </summary>
	[Category(".netTiers"), Description("Set Enabled property for related controls.")]
	public bool uxIdcatalogoEnabled 
	{
		get { return uxIdcatalogo.Enabled; }
		// Only the text box is enabled or disabled; its label is left unchanged.
		set { uxIdcatalogo.Enabled = value; }
	}

	/// <summary>
	/// Gets or sets visible property for uxDescripcion and related controls.
	/// </summary>
	[Category(".netTiers"), Description("Set Visible property for related controls.")]
	public bool uxDescripcionVisible 
	{
		get { return uxDescripcion.Visible; }
		set 
		{ 
			uxDescripcionLabel.Visible = value;
			uxDescripcion.Visible = value;
		}
	}


	/// <summary>
	/// Gets or sets Enabled property for uxDescripcion and related controls.
	/// </summary>
	[Category(".netTiers"), Description("Set Enabled property for related controls.")]
	public bool uxDescripcionEnabled 
	{
		get { return uxDescripcion.Enabled; }
		set { uxDescripcion.Enabled = value; }
	}

	/// <summary>
	/// Gets or sets visible property for uxSufijoAa and related controls.
	/// </summary>
	[Category(".netTiers"), Description("Set Visible property for related controls.")]
	public bool uxSufijoAaVisible 
	{
		get { return uxSufijoAa.Visible; }
		set 
		{ 
			uxSufijoAaLabel.Visible = value;
			uxSufijoAa.Visible = value;
		}
	}


	/// <summary>
	/// Gets or sets Enabled property for uxSufijoAa and related controls.
	/// </summary>
	[Category(".netTiers"), Description("Set Enabled property for related controls.")]
	public bool uxSufijoAaEnabled 
	{
		get { return uxSufijoAa.Enabled; }
		set { uxSufijoAa.Enabled = value; }
	}

	#endregion
	
	protected override void Dispose(bool disposing)
	{
	    // When disposing is false, the owned components are not touched and only the base class
	    // cleans up.
	    if ( disposing && components != null)
	    {
	        components.Dispose();
	    }
		base.Dispose(disposing);
	}

	}
}
