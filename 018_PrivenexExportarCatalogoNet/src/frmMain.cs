/*
 * Lets the user pick a catalogue and writes its articles to an .xlsx file. The load handler binds
 * the catalogue list. The button handler checks that a catalogue is selected, disables itself and
 * starts Exportar on a background thread with the catalogue code. Exportar asks for a file, reads
 * the articles, builds one dictionary per article, moves the progress bar and saves the workbook.
 * Every ending, whether cancel, success or error, goes through Terminar, which resets the form.
 */
using System;
using System.Collections.Generic;
using System.Threading;
using System.Windows.Forms;
using MiniExcelLibs;
using Privenex.CargaMasiva.Net.DAL;
using Privenex.CargaMasiva.Net.DAL.Entities;
using Privenex.Util.Log;

namespace Privenex.ExportarCatalogo.Net
{
    /// <summary>
    /// Exports the articles of a catalogue to an Excel workbook on a worker thread. The first row holds the
    /// field names of the bulk load (Privenex.CargaMasiva.Net), so the file loads back there as it is.
    /// </summary>
    public class frmMain : Form
    {
        private Label lblCatalogo;
        private ComboBox cboCatalogo;
        private Button cmdExportar;
        private ProgressBar pbProgreso;
        private Label lblEstado;

        public frmMain()
        {
            InitializeComponent();
        }

        private void frmMain_Load(object sender, EventArgs e)
        {
            cboCatalogo.DataSource = SqlFactoryDA.getcatalogoDA().selectAll();
            // SelectedValue then holds the idcatalogo of the chosen row, and the export uses it as
            // the catalogue code.
            cboCatalogo.ValueMember = "idcatalogo";
        }

        private void cmdExportar_Click(object sender, EventArgs e)
        {
            // Null when no row is selected, for example when the catalogue list is empty.
            if (cboCatalogo.SelectedValue == null)
            {
                MessageBox.Show("Debe seleccionar un catálogo", "Exportar catálogo");
                return;
            }
            // The button stays disabled until Terminar runs, so a second export cannot start while
            // one is running. IsBackground lets the process end while the thread is still working.
            cmdExportar.Enabled = false;
            new Thread(Exportar) { IsBackground = true }.Start(cboCatalogo.SelectedValue.ToString());
        }

        private void Exportar(object catalogo)
        {
            // The thread is started with the code already turned into a string, so this cast
            // holds.
            string idCatalogo = (string)catalogo;
            try
            {
                SaveFileDialog dlgGuardar = new SaveFileDialog { Filter = "Excel (*.xlsx)|*.xlsx", FileName = idCatalogo + ".xlsx" };
                // Any result other than OK ends the export before the database is read.
                if (this.MostrarDialogThreadUI(dlgGuardar) != DialogResult.OK)
                {
                    Terminar("Exportación cancelada");
                    return;
                }
                this.InvocarThreadUI(() => lblEstado.Text = "Leyendo los artículos del catálogo " + idCatalogo + "...");
                // A null list is turned into an exception so that the catch block logs it and
                // resets the form.
                List<catarticulos> articulos = SqlFactoryDA.getcatarticulosDA().selectByCatalogoParaExcel(idCatalogo);
                if (articulos == null)
                    throw new Exception("No se pudieron leer los artículos del catálogo " + idCatalogo);

                var filas = new List<Dictionary<string, object>>();
                foreach (catarticulos a in articulos)
                {
                    filas.Add(new Dictionary<string, object>
                    {
                        { "IdArticulo", a.IDARTICULO }, { "IdArticulo_Anexo", a.Idarticulo_anexo }, { "Descripcion", a.descripcion },
                        { "Descripcion_Maria", a.Descripcion_Maria }, { "Anexo_Descripcion", a.Descripcion_anexo }, { "NCM", a.ncm },
                        { "Kilo_Unitario", a.ArtKgUnitario }, { "Pais_Origen", a.IdPais }, { "sufijos", a.Sufijos },
                        { "observacion1", a.observacion1 }, { "observacion2", a.observacion2 }, { "observacion3", a.observacion3 },
                        { "observacion4", a.observacion4 }, { "observacion5", a.observacion5 }, { "observacion6", a.observacion6 },
                        { "observacion7", a.observacion7 }, { "observacion8", a.observacion8 }, { "observacion9", a.observacion9 }
                    });
                    // The count is copied on each pass so that each queued update uses its own
                    // value; with 4 articles the bar goes 25, 50, 75, 100.
                    int hechos = filas.Count;
                    this.InvocarThreadUI(() => pbProgreso.Value = hechos * 100 / articulos.Count);
                }
                this.InvocarThreadUI(() => lblEstado.Text = "Escribiendo " + dlgGuardar.FileName + "...");
                // overwriteFile replaces a file already at the chosen path instead of failing.
                MiniExcel.SaveAs(dlgGuardar.FileName, filas, overwriteFile: true);
                Terminar("Exportados " + articulos.Count + " artículos a " + dlgGuardar.FileName);
            }
            catch (Exception ex)
            {
                Logger.Error("frmMain, exportar " + idCatalogo + ": " + ex.Message, ex);
                Terminar("Error: " + ex.Message);
                this.InvocarThreadUI(() => MessageBox.Show(this, ex.Message, "Error"));
            }
        }

        /// <summary>
        /// All three resets run in one call, which leaves the form ready for another export.
        /// </summary>
        private void Terminar(string estado)
        {
            this.InvocarThreadUI(() =>
            {
                lblEstado.Text = estado;
                pbProgreso.Value = 0;
                cmdExportar.Enabled = true;
            });
        }

        private void InitializeComponent()
        {
            this.lblCatalogo = new System.Windows.Forms.Label();
            this.cboCatalogo = new System.Windows.Forms.ComboBox();
            this.cmdExportar = new System.Windows.Forms.Button();
            this.pbProgreso = new System.Windows.Forms.ProgressBar();
            this.lblEstado = new System.Windows.Forms.Label();
            this.SuspendLayout();
            this.lblCatalogo.Location = new System.Drawing.Point(12, 15);
            this.lblCatalogo.Size = new System.Drawing.Size(60, 20);
            this.lblCatalogo.Text = "Catálogo:";
            this.cboCatalogo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cboCatalogo.Location = new System.Drawing.Point(75, 12);
            this.cboCatalogo.Name = "cboCatalogo";
            this.cboCatalogo.Size = new System.Drawing.Size(260, 21);
            this.cmdExportar.Location = new System.Drawing.Point(345, 10);
            this.cmdExportar.Name = "cmdExportar";
            this.cmdExportar.Size = new System.Drawing.Size(90, 23);
            this.cmdExportar.Text = "Exportar";
            this.cmdExportar.Click += new System.EventHandler(this.cmdExportar_Click);
            this.pbProgreso.Location = new System.Drawing.Point(12, 45);
            this.pbProgreso.Name = "pbProgreso";
            this.pbProgreso.Size = new System.Drawing.Size(423, 18);
            this.lblEstado.Location = new System.Drawing.Point(12, 70);
            this.lblEstado.Name = "lblEstado";
            this.lblEstado.Size = new System.Drawing.Size(423, 36);
            this.ClientSize = new System.Drawing.Size(447, 112);
            this.Controls.AddRange(new System.Windows.Forms.Control[] { this.lblCatalogo, this.cboCatalogo, this.cmdExportar, this.pbProgreso, this.lblEstado });
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.MaximizeBox = false;
            this.Name = "frmMain";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Exportar catálogo";
            this.Load += new System.EventHandler(this.frmMain_Load);
            this.ResumeLayout(false);
        }
    }
}
