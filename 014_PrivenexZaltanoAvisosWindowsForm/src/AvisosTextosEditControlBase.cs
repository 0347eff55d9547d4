using System;
using System.Windows.Forms;
using System.Drawing;
using System.ComponentModel;
using Privenex.ZaltanoAvisos.Entities;
using Privenex.ZaltanoAvisos.Data;

namespace Privenex.ZaltanoAvisos.Windows.Forms
{	
	/// <summary>
	/// An abstract base class for the <see cref="AvisosTextosEditControl"/> class.
	/// </summary>
	///	<remarks>
	///	Represents a user interface to enable the editing of properties of the <see cref='AvisosTextos"/> class.
	///	</remarks>
	[System.ComponentModel.DesignerCategoryAttribute("code")]
	public abstract class AvisosTextosEditControlBase : System.Windows.Forms.UserControl
	{
		/// <summary>
		/// Error icons come from the bound item through IDataErrorInfo, so they appear only if
		/// AvisosTextos implements it.
		/// </summary>
		protected System.Windows.Forms.ErrorProvider uxErrorProvider;
		protected System.Windows.Forms.BindingSource uxBindingSource;
		protected System.Windows.Forms.TextBox uxId;
		protected System.Windows.Forms.Label uxIdLabel;
		protected System.Windows.Forms.TextBox uxTexto;
		protected System.Windows.Forms.Label uxTextoLabel;

		#region Private fields
			
		/// <summary>
		/// This represents the AvisosTextos entity.
		/// </summary>
		AvisosTextos _AvisosTextos;

		System.ComponentModel.IContainer components;		
		#endregion Private fields

		#region Public methods

		/// <summary>
		/// Gets or sets the current [AvisosTextos] entity.
		/// </summary>
		public AvisosTextos AvisosTextos 
		{
			get { return _AvisosTextos; }
			set 
			{
				_AvisosTextos = value;
				// Null only clears the field; the previous entity stays bound to the text boxes.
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
	 // Cleared first because binding Text a second time on the same box throws; every assignment
	 // rebinds both boxes.
	 uxId.DataBindings.Clear();
			// uxId is read-only, so typing cannot push a new Id through this binding.
			uxId.DataBindings.Add("Text", uxBindingSource, "Id", true, DataSourceUpdateMode.OnPropertyChanged);
	 uxTexto.DataBindings.Clear();
			uxTexto.DataBindings.Add("Text", uxBindingSource, "Texto", true, DataSourceUpdateMode.OnPropertyChanged);
		}
		
		#endregion Private methods
		
		#region Constructor
			
		/// <summary>
		/// Creates an instance of the <see cref="AvisosTextosEditControl"/> class.
		/// </summary>
		public AvisosTextosEditControlBase()
		{
			InitializeComponent();
			// Must come after InitializeComponent, which creates uxBindingSource.
			uxBindingSource.CurrentItemChanged += new EventHandler(uxBindingSource_currentItemChanged);
			ErrorProviderDataSource.Attach(this.uxErrorProvider);
		}
		
		#endregion Constructor

		private void uxBindingSource_currentItemChanged(object sender, EventArgs e)
		{
			// Nothing is validated until an entity has been assigned.
			if (_AvisosTextos != null)
			{
					_AvisosTextos.Validate();
			}
		}
		
	#region Windows Forms Designer Generated Code 
	public void InitializeComponent()
	{
	this.components = new System.ComponentModel.Container();
	this.uxErrorProvider = new System.Windows.Forms.ErrorProvider(this.components);
	this.uxBindingSource = new System.Windows.Forms.BindingSource(this.components);
	this.uxId = new System.Windows.Forms.TextBox();
	this.uxIdLabel = new System.Windows.Forms.Label();
	this.uxTexto = new System.Windows.Forms.TextBox();
	this.uxTextoLabel = new System.Windows.Forms.Label();
	((System.ComponentModel.ISupportInitialize)(uxBindingSource)).BeginInit();
	((System.ComponentModel.ISupportInitialize)(uxErrorProvider)).BeginInit();
	this.SuspendLayout();
	// 
	// uxErrorProvider
	// 
	this.uxErrorProvider.ContainerControl = this;
	this.uxErrorProvider.DataSource = uxBindingSource;
	// 
	// uxIdLabel
	// 
	this.uxIdLabel.Name = "uxIdLabel";
	this.uxIdLabel.Text = "Id:";
	this.uxIdLabel.Location = new System.Drawing.Point( 3, 0 );
	this.Controls.Add(this.uxIdLabel);
	// 
	// uxId
	// 
	this.uxId.Name = "uxId";
	this.uxId.ReadOnly = true;
	this.uxId.Location = new System.Drawing.Point( 160, 0 );
	this.Controls.Add(this.uxId);
	// 
	// uxTextoLabel
	// 
	this.uxTextoLabel.Name = "uxTextoLabel";
	this.uxTextoLabel.Text = "Texto:";
	this.uxTextoLabel.Location = new System.Drawing.Point( 3, 26 );
	this.Controls.Add(this.uxTextoLabel);
	// 
	// uxTexto
	// 
	this.uxTexto.Name = "uxTexto";
	this.uxTexto.Width = 250;
	this.uxTexto.MaxLength = 2000;
	this.uxTexto.Location = new System.Drawing.Point( 160, 26 );
	this.Controls.Add(this.uxTexto);

	this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
	this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
	this.AutoScroll = true;
	this.Name = "AvisosTextosEditControlBase";
	this.Size = new System.Drawing.Size(478, 311);
	((System.ComponentModel.ISupportInitialize)(uxErrorProvider)).EndInit();
	((System.ComponentModel.ISupportInitialize)(uxBindingSource)).EndInit();
	this.ResumeLayout(false);
	this.PerformLayout();

	}
	#endregion

	#region Properties

	/// <summary>
	/// Gets or sets visible property for uxId and related controls.
	/// </summary>
	[Category(".netTiers"), Description("Set Visible property for related controls.")]
	public bool uxIdVisible 
	{
		get { return uxId.Visible; }
		set 
		{ 
			uxIdLabel.Visible = value;
			uxId.Visible = value;
		}
	}


	/// <summary>
	/// Gets or sets Enabled property for uxId and related controls.
	/// </summary>
	[Category(".netTiers"), Description("Set Enabled property for related controls.")]
	public bool uxIdEnabled 
	{
		// Enabled is separate from the ReadOnly flag set in InitializeComponent; enabling the box
		// leaves it read-only.
		get { return uxId.Enabled; }
		set { uxId.Enabled = value; }
	}

	/// <summary>
	/// Gets or sets visible property for uxTexto and related controls.
	/// </summary>
	[Category(".netTiers"), Description("Set Visible property for related controls.")]
	public bool uxTextoVisible 
	{
		get { return uxTexto.Visible; }
		set 
		{ 
			uxTextoLabel.Visible = value;
			uxTexto.Visible = value;
		}
	}


	/// <summary>
	/// Gets or sets Enabled property for uxTexto and related controls.
	/// </summary>
	[Category(".netTiers"), Description("Set Enabled property for related controls.")]
	public bool uxTextoEnabled 
	{
		get { return uxTexto.Enabled; }
		set { uxTexto.Enabled = value; }
	}

	#endregion
	
	protected override void Dispose(bool disposing)
	{
	    if ( disposing && components != null)
	    {
	        components.Dispose();
	    }
		base.Dispose(disposing);
	}

	}
}
