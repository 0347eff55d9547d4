/*
 * Drives a bulk article load in three steps that must run in order: open an Excel sheet into a
 * DataTable, process it against the chosen catalogue, then transfer the result. Opening inserts a
 * row 0 that carries the column-to-field mapping, and clicking a column header writes the field
 * picked in frmSeleccionCampos into that row. Processing hands the table, catalogue id and the two
 * validation flags to ProcesoColumnas.procesarDataTable and keeps the list in _articulos, which
 * transferring sends on as catarticulos. Reopening a sheet discards the processed list, so a stale
 * result cannot be transferred.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Windows.Forms;

using Privenex.CargaMasiva.Net.BO;
using Privenex.CargaMasiva.Net.DAL.Entities;
using Privenex.CargaMasiva.Net.Properties;
using Privenex.Util.Log;

namespace Privenex.CargaMasiva.Net
{
    /// <summary>
    /// Bulk load: opens a sheet, lets each column be mapped to an article field (row 0 of the sheet's table
    /// holds the mapping, as ProcesoColumnas reads it), processes it against a catalogue and transfers it.
    /// </summary>
    public class frmMain : Form
    {
        /// <summary>
        /// The opened sheet with the mapping in row 0; null until a sheet opens.
        /// </summary>
        private DataTable _planilla;
        /// <summary>
        /// Articles from the last processing; null before it, after a reopen and after a failed
        /// run, any of which makes Transferir refuse.
        /// </summary>
        private List<Icarticulos_vista> _articulos;

        private Label lblArchivo;
        private TextBox txtArchivo;
        private Button cmdBuscar;
        private Button cmdAbrir;
        private CheckBox chkUsarExcelInstalado;
        private Label lblAyuda;
        private DataGridView dgvPlanilla;
        private Label lblCatalogo;
        private ComboBox cboCatalogo;
        private CheckBox chkValidarNcm;
        private CheckBox chkValidarSufijos;
        private Button cmdProcesar;
        private Button cmdTransferir;
        private DataGridView dgvResultado;
        private Label lblEstado;

        public frmMain()
        {
            InitializeComponent();
        }

        private void frmMain_Load(object sender, EventArgs e)
        {
            // Setting Checked here raises CheckedChanged when the stored value differs from the
            // current one, which saves the same value back.
            chkUsarExcelInstalado.Checked = Settings.Default.UsarExcelInstalado;
            try
            {
                // A failure here leaves the combo empty, so SelectedValue stays null and
                // cmdProcesar_Click refuses to run.
                cboCatalogo.DataSource = ProcesoColumnas.getCatalogos();
                cboCatalogo.ValueMember = "idcatalogo";
            }
            catch (Exception ex)
            {
                Logger.Error("frmMain, catalogos: " + ex.Message, ex);
                MessageBox.Show(ex.Message, "Error");
            }
        }

        private void chkUsarExcelInstalado_CheckedChanged(object sender, EventArgs e)
        {
            Settings.Default.UsarExcelInstalado = chkUsarExcelInstalado.Checked;
            Settings.Default.Save();
        }

        private void cmdBuscar_Click(object sender, EventArgs e)
        {
            using (OpenFileDialog dlg = new OpenFileDialog { Filter = "Excel (*.xls;*.xlsx)|*.xls;*.xlsx" })
            {
                if (dlg.ShowDialog(this) != DialogResult.OK)
                    return;
                txtArchivo.Text = dlg.FileName;
            }
            // A chosen file is opened at once; cancelling the dialog returns earlier and leaves
            // the previous sheet in place.
            cmdAbrir_Click(sender, e);
        }

        /// <summary>
        /// Reads the sheet and puts a header row 0 above its rows, first holding the sheet's own column names
        /// (a sheet already titled with the field names needs no mapping).
        /// </summary>
        private void cmdAbrir_Click(object sender, EventArgs e)
        {
            // The saved setting picks the reader: Excel2DataSetInterop when it is on, else
            // Excel2DataSet.
            IExcel2DataSet lector;
            if (Settings.Default.UsarExcelInstalado)
                lector = new Excel2DataSetInterop(txtArchivo.Text);
            else
                lector = new Excel2DataSet(txtArchivo.Text);
            try
            {
                Cursor = Cursors.WaitCursor;
                // Only the first table the reader returns is loaded.
                DataTable planilla = lector.getDataSet().Tables[0];
                DataRow encabezado = planilla.NewRow();
                foreach (DataColumn columna in planilla.Columns)
                    encabezado[columna] = columna.ColumnName;
                planilla.Rows.InsertAt(encabezado, 0);

                _planilla = planilla;
                _articulos = null;
                dgvResultado.DataSource = null;
                dgvPlanilla.DataSource = _planilla;
                // Count minus one leaves out the header row: a sheet of 50 data rows gives 51
                // table rows and shows Filas: 50.
                lblEstado.Text = "Filas: " + (_planilla.Rows.Count - 1);
            }
            catch (Exception ex)
            {
                Logger.Error("frmMain, abrir " + txtArchivo.Text + ": " + ex.Message, ex);
                MessageBox.Show(ex.Message, "Error");
            }
            finally
            {
                Cursor = Cursors.Default;
            }
        }

        private void dgvPlanilla_DataBindingComplete(object sender, DataGridViewBindingCompleteEventArgs e)
        {
            // Sorting would move the header row; row 0 shows as the header.
            foreach (DataGridViewColumn columna in dgvPlanilla.Columns)
                columna.SortMode = DataGridViewColumnSortMode.NotSortable;
            // Row 0 is the mapping row, tinted so it stands apart from the data.
            if (dgvPlanilla.Rows.Count > 0)
                dgvPlanilla.Rows[0].DefaultCellStyle.BackColor = System.Drawing.Color.LightYellow;
        }

        private void dgvResultado_DataBindingComplete(object sender, DataGridViewBindingCompleteEventArgs e)
        {
            // The grid shows the article as Icarticulos_vista, in its order.
            var campos = typeof(Icarticulos_vista).GetProperties().Select(p => p.Name).ToList();
            // A column shows only when its DataPropertyName is a property of Icarticulos_vista;
            // DisplayIndex then follows the order GetProperties returns, skipping properties with
            // no column of that name.
            foreach (DataGridViewColumn columna in dgvResultado.Columns)
                columna.Visible = campos.Contains(columna.DataPropertyName);
            foreach (string campo in campos)
                if (dgvResultado.Columns[campo] != null)
                    dgvResultado.Columns[campo].DisplayIndex = campos.IndexOf(campo);
        }

        private void dgvPlanilla_ColumnHeaderMouseClick(object sender, DataGridViewCellMouseEventArgs e)
        {
            if (_planilla == null)
                return;
            using (frmSeleccionCampos frm = new frmSeleccionCampos())
            {
                frm.ShowDialog(this);
                // An empty choice keeps the old mapping; otherwise the field name goes into row 0
                // under the clicked column, where processing reads it.
                if (!string.IsNullOrEmpty(frm.CampoSeleccionado))
                    _planilla.Rows[0][dgvPlanilla.Columns[e.ColumnIndex].DataPropertyName] = frm.CampoSeleccionado;
            }
        }

        private void cmdProcesar_Click(object sender, EventArgs e)
        {
            if (_planilla == null || cboCatalogo.SelectedValue == null)
            {
                MessageBox.Show("Debe abrir una planilla y seleccionar un catálogo", "Carga masiva");
                return;
            }
            try
            {
                Cursor = Cursors.WaitCursor;
                _articulos = ProcesoColumnas.procesarDataTable(_planilla, cboCatalogo.SelectedValue.ToString(),
                    chkValidarNcm.Checked, chkValidarSufijos.Checked);
                dgvResultado.DataSource = _articulos;
                // ArticulosErrors is read from ProcesoColumnas once procesarDataTable has
                // returned.
                lblEstado.Text = "Artículos: " + _articulos.Count + "   Con errores: " + ProcesoColumnas.ArticulosErrors;
            }
            catch (Exception ex)
            {
                // Clearing the list on failure stops Transferir from sending an earlier result.
                _articulos = null;
                dgvResultado.DataSource = null;
                Logger.Error("frmMain, procesar: " + ex.Message, ex);
                MessageBox.Show(ex.Message, "Error");
            }
            finally
            {
                Cursor = Cursors.Default;
            }
        }

        private void cmdTransferir_Click(object sender, EventArgs e)
        {
            // Nothing is sent until processing has produced at least one article.
            if (_articulos == null || _articulos.Count == 0)
            {
                MessageBox.Show("Debe procesar la planilla antes de transferir", "Carga masiva");
                return;
            }
            try
            {
                Cursor = Cursors.WaitCursor;
                // Each processed article must be a catarticulos at run time; otherwise Cast throws
                // InvalidCastException, which the catch below logs and shows.
                ProcesoColumnas.transferirCatalogo(_articulos.Cast<catarticulos>().ToList());
                lblEstado.Text = "Transferidos " + _articulos.Count + " artículos al catálogo " + cboCatalogo.SelectedValue;
            }
            catch (Exception ex)
            {
                Logger.Error("frmMain, transferir: " + ex.Message, ex);
                MessageBox.Show(ex.Message, "Error");
            }
            finally
            {
                Cursor = Cursors.Default;
            }
        }

        /// <summary>
        /// Designer-style layout and event wiring; both grids refuse user-added rows, so grid row 0
        /// is the table's mapping row.
        /// </summary>
        private void InitializeComponent()
        {
            this.lblArchivo = new System.Windows.Forms.Label();
            this.txtArchivo = new System.Windows.Forms.TextBox();
            this.cmdBuscar = new System.Windows.Forms.Button();
            this.cmdAbrir = new System.Windows.Forms.Button();
            this.chkUsarExcelInstalado = new System.Windows.Forms.CheckBox();
            this.lblAyuda = new System.Windows.Forms.Label();
            this.dgvPlanilla = new System.Windows.Forms.DataGridView();
            this.lblCatalogo = new System.Windows.Forms.Label();
            this.cboCatalogo = new System.Windows.Forms.ComboBox();
            this.chkValidarNcm = new System.Windows.Forms.CheckBox();
            this.chkValidarSufijos = new System.Windows.Forms.CheckBox();
            this.cmdProcesar = new System.Windows.Forms.Button();
            this.cmdTransferir = new System.Windows.Forms.Button();
            this.dgvResultado = new System.Windows.Forms.DataGridView();
            this.lblEstado = new System.Windows.Forms.Label();
            this.SuspendLayout();
            this.lblArchivo.Location = new System.Drawing.Point(12, 15);
            this.lblArchivo.Size = new System.Drawing.Size(60, 20);
            this.lblArchivo.Text = "Planilla:";
            this.txtArchivo.Location = new System.Drawing.Point(75, 12);
            this.txtArchivo.Name = "txtArchivo";
            this.txtArchivo.Size = new System.Drawing.Size(480, 20);
            this.cmdBuscar.Location = new System.Drawing.Point(560, 10);
            this.cmdBuscar.Name = "cmdBuscar";
            this.cmdBuscar.Size = new System.Drawing.Size(30, 23);
            this.cmdBuscar.Text = "...";
            this.cmdBuscar.Click += new System.EventHandler(this.cmdBuscar_Click);
            this.cmdAbrir.Location = new System.Drawing.Point(595, 10);
            this.cmdAbrir.Name = "cmdAbrir";
            this.cmdAbrir.Size = new System.Drawing.Size(75, 23);
            this.cmdAbrir.Text = "Abrir";
            this.cmdAbrir.Click += new System.EventHandler(this.cmdAbrir_Click);
            this.chkUsarExcelInstalado.Location = new System.Drawing.Point(685, 12);
            this.chkUsarExcelInstalado.Name = "chkUsarExcelInstalado";
            this.chkUsarExcelInstalado.Size = new System.Drawing.Size(190, 20);
            this.chkUsarExcelInstalado.Text = "Usar Excel instalado";
            this.chkUsarExcelInstalado.CheckedChanged += new System.EventHandler(this.chkUsarExcelInstalado_CheckedChanged);
            this.lblAyuda.Location = new System.Drawing.Point(12, 40);
            this.lblAyuda.Size = new System.Drawing.Size(860, 18);
            this.lblAyuda.Text = "Haga clic en el título de una columna para elegir el campo que carga (la primera fila muestra los campos elegidos).";
            this.dgvPlanilla.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.dgvPlanilla.Location = new System.Drawing.Point(12, 60);
            this.dgvPlanilla.Name = "dgvPlanilla";
            this.dgvPlanilla.AllowUserToAddRows = false;
            this.dgvPlanilla.Size = new System.Drawing.Size(860, 200);
            this.dgvPlanilla.DataBindingComplete += new System.Windows.Forms.DataGridViewBindingCompleteEventHandler(this.dgvPlanilla_DataBindingComplete);
            this.dgvPlanilla.ColumnHeaderMouseClick += new System.Windows.Forms.DataGridViewCellMouseEventHandler(this.dgvPlanilla_ColumnHeaderMouseClick);
            this.lblCatalogo.Location = new System.Drawing.Point(12, 273);
            this.lblCatalogo.Size = new System.Drawing.Size(60, 20);
            this.lblCatalogo.Text = "Catálogo:";
            this.cboCatalogo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cboCatalogo.Location = new System.Drawing.Point(75, 270);
            this.cboCatalogo.Name = "cboCatalogo";
            this.cboCatalogo.Size = new System.Drawing.Size(250, 21);
            this.chkValidarNcm.Location = new System.Drawing.Point(340, 270);
            this.chkValidarNcm.Name = "chkValidarNcm";
            this.chkValidarNcm.Size = new System.Drawing.Size(110, 20);
            this.chkValidarNcm.Text = "Validar NCM";
            this.chkValidarSufijos.Location = new System.Drawing.Point(455, 270);
            this.chkValidarSufijos.Name = "chkValidarSufijos";
            this.chkValidarSufijos.Size = new System.Drawing.Size(120, 20);
            this.chkValidarSufijos.Text = "Validar sufijos";
            this.cmdProcesar.Location = new System.Drawing.Point(700, 268);
            this.cmdProcesar.Name = "cmdProcesar";
            this.cmdProcesar.Size = new System.Drawing.Size(80, 23);
            this.cmdProcesar.Text = "Procesar";
            this.cmdProcesar.Click += new System.EventHandler(this.cmdProcesar_Click);
            this.cmdTransferir.Location = new System.Drawing.Point(792, 268);
            this.cmdTransferir.Name = "cmdTransferir";
            this.cmdTransferir.Size = new System.Drawing.Size(80, 23);
            this.cmdTransferir.Text = "Transferir";
            this.cmdTransferir.Click += new System.EventHandler(this.cmdTransferir_Click);
            this.dgvResultado.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.dgvResultado.Location = new System.Drawing.Point(12, 300);
            this.dgvResultado.Name = "dgvResultado";
            this.dgvResultado.AllowUserToAddRows = false;
            this.dgvResultado.ReadOnly = true;
            this.dgvResultado.Size = new System.Drawing.Size(860, 230);
            this.dgvResultado.DataBindingComplete += new System.Windows.Forms.DataGridViewBindingCompleteEventHandler(this.dgvResultado_DataBindingComplete);
            this.lblEstado.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.lblEstado.Location = new System.Drawing.Point(12, 538);
            this.lblEstado.Name = "lblEstado";
            this.lblEstado.Size = new System.Drawing.Size(860, 18);
            this.ClientSize = new System.Drawing.Size(884, 561);
            this.Controls.AddRange(new System.Windows.Forms.Control[] { this.lblArchivo, this.txtArchivo, this.cmdBuscar, this.cmdAbrir,
                this.chkUsarExcelInstalado, this.lblAyuda, this.dgvPlanilla, this.lblCatalogo, this.cboCatalogo, this.chkValidarNcm,
                this.chkValidarSufijos, this.cmdProcesar, this.cmdTransferir, this.dgvResultado, this.lblEstado });
            this.Name = "frmMain";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Carga masiva de artículos";
            this.Load += new System.EventHandler(this.frmMain_Load);
            this.ResumeLayout(false);
        }
    }
}
