/*
 * Shows a modal picker of tariff positions. On load it reads every position through the data layer
 * and copies the codes into a one-column table. Each change of the search box refilters the grid,
 * and the selected row's description is shown beside it. Enter or a double-click stores the chosen
 * code and closes with OK, and the static IngresoNcm returns that code; any other close returns
 * the caller's value unchanged.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using Privenex.CargaMasiva.Net.DAL;
using Privenex.CargaMasiva.Net.DAL.Entities;

namespace Privenex.Catalogos.Net
{
    public class frmPosicionArancelaria : Form
    {
        private IContainer components = null;
        private TextBox txtBuscar;
        private TextBox txtDescripcion;
        private DataGridView gridviewPosiciones;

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
            this.txtBuscar.KeyDown += new System.Windows.Forms.KeyEventHandler(this.txtBuscar_KeyDown);
            this.txtBuscar.Leave += new System.EventHandler(this.txtBuscar_Leave);
            this.txtBuscar.Enter += new System.EventHandler(this.txtBuscar_Enter);
            // 
            // txtDescripcion
            // 
            this.txtDescripcion.Location = new System.Drawing.Point(274, 9);
            this.txtDescripcion.Multiline = true;
            this.txtDescripcion.Name = "txtDescripcion";
            this.txtDescripcion.ReadOnly = true;
            this.txtDescripcion.Size = new System.Drawing.Size(292, 408);
            this.txtDescripcion.TabIndex = 2;
            // 
            // gridviewPosiciones
            // 
            this.gridviewPosiciones.AllowUserToAddRows = false;
            this.gridviewPosiciones.AllowUserToDeleteRows = false;
            this.gridviewPosiciones.AllowUserToResizeRows = false;
            this.gridviewPosiciones.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill;
            this.gridviewPosiciones.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.gridviewPosiciones.Location = new System.Drawing.Point(12, 35);
            this.gridviewPosiciones.MultiSelect = false;
            this.gridviewPosiciones.Name = "gridviewPosiciones";
            this.gridviewPosiciones.ReadOnly = true;
            this.gridviewPosiciones.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
            this.gridviewPosiciones.Size = new System.Drawing.Size(256, 382);
            this.gridviewPosiciones.TabIndex = 3;
            this.gridviewPosiciones.DoubleClick += new System.EventHandler(this.gridviewPosiciones_DoubleClick);
            this.gridviewPosiciones.KeyDown += new System.Windows.Forms.KeyEventHandler(this.gridviewPosiciones_KeyDown);
            this.gridviewPosiciones.SelectionChanged += new System.EventHandler(this.gridviewPosiciones_SelectionChanged);
            // 
            // frmPosicionArancelaria
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.LightSteelBlue;
            this.ClientSize = new System.Drawing.Size(578, 429);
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

        /// <summary>
        /// Unfiltered code table, built once in Load; Filtrar binds it directly for an empty search
        /// and otherwise copies matching rows out of it.
        /// </summary>
        private DataTable _TablaPosiciones { get; set; }
        /// <summary>
        /// Kept so ObtenerDescripcion can find a code's description, which the grid table does not
        /// carry.
        /// </summary>
        private List<PosicionArancelaria> _Posiciones { get; set; }
        /// <summary>
        /// Starts as the caller's code, with null turned into empty, and is overwritten only by
        /// SeleccionarDato.
        /// </summary>
        private String _Posicion { get; set; }

        private int _IndexColumnaSeleccionar { get; set; }

        /// <summary>
        /// Escape or the window's close button gives a non-OK result, so the caller gets back
        /// exactly what it passed, including null.
        /// </summary>
        public static String IngresoNcm(String ncmActual)
        {
            using (frmPosicionArancelaria form= new frmPosicionArancelaria(ncmActual))
            {                
                if (form.ShowDialog()== DialogResult.OK)
                {
                    return form._Posicion;
                }
                else
                {
                    return ncmActual;
                }
            }
        }

        private frmPosicionArancelaria(String Posicion)
        {
            InitializeComponent();            
            _Posicion = Posicion==null ? "" : Posicion;
            _IndexColumnaSeleccionar = 0;
        }

        private void frmPosicionArancelaria_Load(object sender, EventArgs e)
        {
            _Posiciones = SqlFactoryDA.getPosicionDA().SelectAll();                       

            DataTable dt = new DataTable();
            dt.Columns.Add("Posicion");

            DataRow dr;
            foreach (PosicionArancelaria posicion in _Posiciones)
            {
                dr = dt.NewRow();
                dr[0] = posicion.Posicion;
                dt.Rows.Add(dr);
            }

            _TablaPosiciones = dt;
            this.Text = "Posiciones Arancelarias";
            // Assigning the text the box already holds raises no TextChanged, so when the initial
            // code is empty only the Filtrar call below binds the grid.
            txtBuscar.Text = _Posicion;
            txtBuscar.Focus();
            Filtrar(_Posicion);
        }

        private void Filtrar(String Posicion)
        {   
            // Otherwise matching is a case-insensitive substring test: typing "0101" keeps a code
            // such as "0101.21.00", and so would "21".
            if (Posicion == "")
            {
                gridviewPosiciones.DataSource = _TablaPosiciones;
            }
            else
            {
                DataTable tabla = new DataTable();
                tabla.Columns.Add("Posicion");
                Boolean agregarFila = false;
                DataRow dr;

                foreach (DataRow fila in _TablaPosiciones.Rows)
                {
                    agregarFila = false;

                    dr = tabla.NewRow();
                    dr[0] = fila[0];

                    if (fila[0].ToString().ToUpper().Contains(Posicion.ToUpper()))
                    {
                        agregarFila = true;
                    }

                    if (agregarFila)
                    {
                        tabla.Rows.Add(dr);
                    }
                }
                gridviewPosiciones.DataSource = tabla;
            }

            // With no rows the selection handler cannot set a description, because its lookup
            // fails and is ignored, so the old text is cleared here.
            if (gridviewPosiciones.Rows.Count==0)
            {
                txtDescripcion.Text = "";
            }
        }

        private void txtBuscar_TextChanged(object sender, EventArgs e)
        {
            Filtrar(txtBuscar.Text);
        }

        /// <summary>
        /// Does nothing when no row is selected, e.g. after a filter that matched nothing; setting
        /// DialogResult to OK is what closes the modal form.
        /// </summary>
        private void SeleccionarDato()
        {
            if (gridviewPosiciones.SelectedRows.Count == 0)
                return;
            DataGridViewRow fila = gridviewPosiciones.SelectedRows[0];
            _Posicion = fila.Cells[_IndexColumnaSeleccionar].Value.ToString();
            DialogResult = DialogResult.OK;
        }
        
        private void gridviewPosiciones_DoubleClick(object sender, EventArgs e)
        {
            SeleccionarDato();
        }

        /// <summary>
        /// Up and Down only move focus to the grid, so the arrow keys can then walk its rows.
        /// </summary>
        private void txtBuscar_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Escape)
            {
                this.Close();
            }
            else if (e.KeyCode == Keys.Enter)
            {
                SeleccionarDato();
            }
            else if (e.KeyCode == Keys.Up)
            {
                gridviewPosiciones.Focus();
            }
            else if (e.KeyCode == Keys.Down)
            {
                gridviewPosiciones.Focus();
            }                        
        }

        private void txtBuscar_Enter(object sender, EventArgs e)
        {
            txtBuscar.BackColor = Color.LightGreen;
        }

        private void txtBuscar_Leave(object sender, EventArgs e)
        {
            txtBuscar.BackColor = Color.White;
        }

        /// <summary>
        /// Backspace and letter or digit keys send focus back to the search box with the caret at
        /// the end. The cast works because the Keys codes for A–Z and 0–9 equal their uppercase
        /// ASCII characters.
        /// </summary>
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
                txtBuscar.Select(txtBuscar.Text.Length, 0);
                txtBuscar.Focus();
            }
            else if (Char.IsLetterOrDigit((Char)e.KeyCode))
            {
                txtBuscar.Select(txtBuscar.Text.Length, 0);
                txtBuscar.Focus();                
            }
        }

        /// <summary>
        /// If no row is selected while the grid is rebound, the exception is swallowed and the text
        /// stays as it was.
        /// </summary>
        private void gridviewPosiciones_SelectionChanged(object sender, EventArgs e)
        {
            try
            {
                txtDescripcion.Text = ObtenerDescripcion((String)gridviewPosiciones.SelectedRows[0].Cells[0].Value);
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Linear search by exact, case-sensitive code match; returns the first match's
        /// description, or empty when none matches.
        /// </summary>
        private String ObtenerDescripcion(String Posicion)
        {
            try
            {
                foreach (PosicionArancelaria pos in _Posiciones)
                {
                    if (pos.Posicion == Posicion)
                        return pos.Descripcion;
                }
                return "";
            }
            catch (Exception)
            {
                return "";
            }
        }
    }
}
