/*
 * A modal Windows Forms picker for a tariff position code. IngresoNcm opens the dialog with the
 * current code and returns, through its out parameter, whatever _Posicion holds when the dialog
 * closes. That is the original code unless a row was chosen. On load the full list is read once
 * into _Posiciones and bound to the grid. Each change to the search box refilters that in-memory
 * list. Moving the selection shows the row's description, Enter or double-click accepts the row
 * with OK, and Escape closes the dialog without changing _Posicion.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using Privenex.CargaMasiva.Net.DAL;
using Privenex.CargaMasiva.Net.DAL.Entities;
using System.Diagnostics;
using System.Data.SqlClient;
using System.Data;
using System.Drawing;

namespace Privenex.Catalogos.Net

{

	public class frmPosicionArancelaria : Form
	{

		#region{CONTROLES}
		private System.ComponentModel.IContainer components;
		private TextBox txtBuscar;
		private TextBox txtDescripcion;
		private DataGridView gridviewPosiciones;
		private Button btnClasifica;
		private DataGridViewTextBoxColumn ColPosicion;
		#endregion

		#region{PROPIEDADES}
		private DataTable _TablaPosiciones { get; set; } 
		 
		List<PosicionArancelaria> _Posiciones { get; set; }
		string _Posicion { get; set; }
		public string _Descripcion { get; set; }

		private int _IndexColumnaSeleccionar { get; set; }
        #endregion

		#region{METODOS PARA ESTABLECER LA POSICION ARANCELARIA}
		public static DialogResult IngresoNcm(string ncmActual, out string ncmIngresado)
		{
			using (frmPosicionArancelaria frmNcm = new frmPosicionArancelaria(ncmActual))
			{
				DialogResult result = frmNcm.ShowDialog();
				// Read after ShowDialog returns but before the using block disposes the form. On
				// cancel it still holds ncmActual.
				ncmIngresado = frmNcm._Posicion;
				return result;
			}

		}

		#endregion

		#region{CONSTRUCTOR}
		private frmPosicionArancelaria(string Posicion)
		{
			InitializeComponent();
			// Without this the grid would add a column for every entity property instead of
			// showing only ColPosicion.
			this.gridviewPosiciones.AutoGenerateColumns = false;
			this._Posicion = Posicion;
			this._IndexColumnaSeleccionar = (0);
		}
		#endregion

		#region{EVENTOS}


		#region{CARGAR EL FORMULARIO}
		private void frmPosicionArancelaria_Load(System.Object sender, System.EventArgs e)
		{
			//CARGAMOS LAS POSICIONES ARANCELARIAS

			_Posiciones = SqlFactoryDA.getPosicionDA().SelectAll();
			this.gridviewPosiciones.DataSource = _Posiciones;


			this.Text = "Posiciones Arancelarias";
			this.txtBuscar.Text = this._Posicion;
			this.txtBuscar.Focus();
			// Called explicitly so the grid is filtered even when assigning the text raised no
			// TextChanged, for example when the initial code is empty.
			Filtrar(this.txtBuscar.Text);
		}

		#endregion
		#region{FILTRADO DE INFORMACION EN LA GRILLA}
		private void Filtrar(string Posicion)
		{
			if (Posicion == "")
			{
				this.gridviewPosiciones.DataSource = _Posiciones;

			}
			else
			{
				// Substring match against the upper-cased input, so "85" matches "8517" and
				// "0185". Typing "ab" matches "AB12" but not a stored lowercase "ab12".
				this.gridviewPosiciones.DataSource = (from p in _Posiciones where p.Posicion.Contains(Posicion.ToUpper()) select p).ToList();

			}

			//si la busqueda no contiene informacion se limpia el textbox de descripcion
			if (gridviewPosiciones.Rows.Count == 0)
			{
				this.txtDescripcion.Text = "";
			}
		}

		private void txtBuscar_TextChanged(System.Object sender, System.EventArgs e)
		{
			Filtrar(this.txtBuscar.Text);
		}
		#endregion
			#region{SELECCIONAR EL DATO EN DOBLE CLICK O PRESIONANDO ENTER}
			private void SeleccionarDato()
			{
				if (this.gridviewPosiciones.SelectedRows.Count == 0)
				{
					return;
				}

				// The cast holds because both branches of Filtrar bind a List of
				// PosicionArancelaria.
				PosicionArancelaria posicionSeleccionada = (PosicionArancelaria)this.gridviewPosiciones.SelectedRows[0].DataBoundItem;

				if (posicionSeleccionada != null)
				{
					_Posicion = posicionSeleccionada.Posicion;
					_Descripcion = posicionSeleccionada.Descripcion;
				}

				// Setting DialogResult on a modal form closes it, and ShowDialog returns OK. This
				// happens even if the bound item was null, in which case the previous _Posicion is
				// kept.
				this.DialogResult = DialogResult.OK;
			}

			private void gridviewPosiciones_DoubleClick(object sender, EventArgs e)
			{
				SeleccionarDato();
			}


			private void txtBuscar_KeyDown(object sender, System.Windows.Forms.KeyEventArgs e)
			{
				switch (e.KeyCode)
				{
					case Keys.Escape:
						{
							this.Close();
							break;
						}

					case Keys.Enter:
						{
							SeleccionarDato();
							break;
						}

					// Up and Down only move focus to the grid, so the next arrow press navigates
					// its rows.
					case Keys.Up:
						{
							this.gridviewPosiciones.Focus();
							break;
						}

					case Keys.Down:
						{
							this.gridviewPosiciones.Focus();
							break;
						}
				}
			}

			#endregion
			#region{CAMBIOS DE COLOR EN CONTROLES}
			private void txtBuscar_Enter(System.Object sender, System.EventArgs e)
		{
			this.txtBuscar.BackColor = Color.LightGreen;
		}

		private void txtBuscar_Leave(System.Object sender, System.EventArgs e)
		{
			this.txtBuscar.BackColor = Color.White;
		}
			#endregion
				#region{EVENTO PARA ANALIZAR LOS CARACTERES EN LA GRILLA}
				private void gridviewPosiciones_KeyDown(object sender, KeyEventArgs e)
				{

					if (e.KeyCode == Keys.Escape)
					{
						this.Close();
					}
					else if (e.KeyCode == Keys.Enter)
					{
						SeleccionarDato();
					}
					else if (e.KeyCode == Keys.Back)
					{
						this.txtBuscar.Select(this.txtBuscar.Text.Length, 0);
						this.txtBuscar.Focus();
					}
					else
					{
						// Keys A–Z and the digit row have codes equal to their ASCII characters,
						// so this cast lets IsLetterOrDigit catch typing aimed at the search.
						char c = (char)e.KeyCode;

						if (char.IsLetterOrDigit(c))
						{
							// Puts the caret at the end of the search box and focuses it, so
							// further typing continues the filter text.
							this.txtBuscar.Select(this.txtBuscar.Text.Length, 0);
							this.txtBuscar.Focus();
						}

					}
				}

				#endregion

			private void gridviewPosiciones_SelectionChanged(System.Object sender, System.EventArgs e)
			{
				try
				{
					// Cell 0 is the Posicion column. When no row is selected, for example after a
					// filter empties the grid, indexing throws, and the empty catch leaves the
					// description unchanged.
					this.txtDescripcion.Text = ObtenerDescripcion((string)this.gridviewPosiciones.SelectedRows[0].Cells[0].Value);
				}
				catch (Exception)
				{

				}
			}

			/// <summary>
			/// A linear scan over the full list that returns the first match's description, or ""
			/// when nothing matches.
			/// </summary>
			private string ObtenerDescripcion(string Posicion)
			{
				try
				{
					foreach (PosicionArancelaria posicion in _Posiciones)
					{
						if (posicion.Posicion == Posicion)
						{
							return posicion.Descripcion;
						}
					}

					return "";

				}
				catch (Exception)
				{
					return "";
				}
			}



			#endregion



		private void btnClasifica_Click(object sender, EventArgs e)
		{			
			// The search text is escaped so spaces or '&' cannot break the query string.
			Process.Start("http://ncm-info.example/PosicionNCM/Index?Posicion=" + Uri.EscapeDataString(this.txtBuscar.Text));

		}

		#region{DISEÑO DEL FORMULARIO}
		protected override void Dispose(bool disposing)
		{
			if (disposing && (components != null))
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		private void InitializeComponent()
		{
			this.txtBuscar = new System.Windows.Forms.TextBox();
			this.txtDescripcion = new System.Windows.Forms.TextBox();
			this.gridviewPosiciones = new System.Windows.Forms.DataGridView();
			this.btnClasifica = new System.Windows.Forms.Button();
			this.ColPosicion = new System.Windows.Forms.DataGridViewTextBoxColumn();
			((System.ComponentModel.ISupportInitialize)(this.gridviewPosiciones)).BeginInit();
			this.SuspendLayout();
			// 
			// txtBuscar
			// 
			this.txtBuscar.Location = new System.Drawing.Point(12, 9);
			this.txtBuscar.Name = "txtBuscar";
			this.txtBuscar.Size = new System.Drawing.Size(256, 20);
			this.txtBuscar.TabIndex = 0;
			this.txtBuscar.TextChanged += new System.EventHandler(this.txtBuscar_TextChanged);
			this.txtBuscar.Enter += new System.EventHandler(this.txtBuscar_Enter);
			this.txtBuscar.KeyDown += new System.Windows.Forms.KeyEventHandler(this.txtBuscar_KeyDown);
			this.txtBuscar.Leave += new System.EventHandler(this.txtBuscar_Leave);
			// 
			// txtDescripcion
			// 
			this.txtDescripcion.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
			| System.Windows.Forms.AnchorStyles.Left)
			| System.Windows.Forms.AnchorStyles.Right)));
			this.txtDescripcion.Location = new System.Drawing.Point(274, 9);
			this.txtDescripcion.Multiline = true;
			this.txtDescripcion.Name = "txtDescripcion";
			this.txtDescripcion.ReadOnly = true;
			this.txtDescripcion.Size = new System.Drawing.Size(292, 368);
			this.txtDescripcion.TabIndex = 2;
			// 
			// gridviewPosiciones
			// 
			this.gridviewPosiciones.AllowUserToAddRows = false;
			this.gridviewPosiciones.AllowUserToDeleteRows = false;
			this.gridviewPosiciones.AllowUserToResizeRows = false;
			this.gridviewPosiciones.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
			| System.Windows.Forms.AnchorStyles.Left)));
			this.gridviewPosiciones.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill;
			this.gridviewPosiciones.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
			this.gridviewPosiciones.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
			this.ColPosicion});
			this.gridviewPosiciones.Location = new System.Drawing.Point(12, 35);
			this.gridviewPosiciones.MultiSelect = false;
			this.gridviewPosiciones.Name = "gridviewPosiciones";
			this.gridviewPosiciones.ReadOnly = true;
			this.gridviewPosiciones.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
			this.gridviewPosiciones.Size = new System.Drawing.Size(256, 382);
			this.gridviewPosiciones.TabIndex = 3;
			this.gridviewPosiciones.SelectionChanged += new System.EventHandler(this.gridviewPosiciones_SelectionChanged);
			this.gridviewPosiciones.DoubleClick += new System.EventHandler(this.gridviewPosiciones_DoubleClick);
			this.gridviewPosiciones.KeyDown += new System.Windows.Forms.KeyEventHandler(this.gridviewPosiciones_KeyDown);
			// 
			// btnClasifica
			// 
			this.btnClasifica.Anchor = System.Windows.Forms.AnchorStyles.Bottom;
			this.btnClasifica.BackColor = System.Drawing.Color.DarkViolet;
			this.btnClasifica.ForeColor = System.Drawing.Color.White;
			this.btnClasifica.Location = new System.Drawing.Point(274, 383);
			this.btnClasifica.Name = "btnClasifica";
			this.btnClasifica.Size = new System.Drawing.Size(292, 36);
			this.btnClasifica.TabIndex = 144;
			this.btnClasifica.Text = "Más Información en el Clasifica";
			this.btnClasifica.UseVisualStyleBackColor = false;
			this.btnClasifica.Click += new System.EventHandler(this.btnClasifica_Click);
			// 
			// ColPosicion
			// 
			this.ColPosicion.DataPropertyName = "Posicion";
			this.ColPosicion.HeaderText = "Posicion";
			this.ColPosicion.Name = "ColPosicion";
			this.ColPosicion.ReadOnly = true;
			// 
			// frmPosicionArancelaria
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.BackColor = System.Drawing.Color.LightSteelBlue;
			this.ClientSize = new System.Drawing.Size(578, 431);
			this.Controls.Add(this.btnClasifica);
			this.Controls.Add(this.gridviewPosiciones);
			this.Controls.Add(this.txtDescripcion);
			this.Controls.Add(this.txtBuscar);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow;
			this.Name = "frmPosicionArancelaria";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Text = "Posicion Arancelaria";
			this.Load += new System.EventHandler(this.frmPosicionArancelaria_Load);
			((System.ComponentModel.ISupportInitialize)(this.gridviewPosiciones)).EndInit();
			this.ResumeLayout(false);
			this.PerformLayout();
		}
		#endregion
	}
}
