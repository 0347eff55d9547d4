/*
 * Runs a stand-alone search window. On load it reads the entity, catalogue and company arguments
 * from BusquedaExtra.Argumentos, opens the CATALOGOS connection and fills one DevExpress grid from
 * the data-access call that matches the entity name. The user picks a row by pressing Enter,
 * double-clicking the grid or pressing Aceptar. Seleccionar then reads that entity's key column,
 * saves the value as the Busqueda/Key setting and exits the whole application, so the caller
 * receives the result through that setting. The field entidad drives the loading switch, the
 * selection switch, row colouring and the F6 edit path, so all of them must use the same
 * lower-case entity names.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.Win32;
using Privenex;
using Privenex.Persistence;
using Privenex.Persistence.BD;
using Privenex.Persistence.DataAccess;
using Privenex.Persistence.DataAccess.Interface;
using Privenex.Persistence.DataTransfer;
using DevExpress.XtraGrid;
using DevExpress.XtraGrid.Helpers;
using DevExpress.XtraGrid.Views.Base;
using DevExpress.XtraGrid.Views.BandedGrid;
using DevExpress.XtraGrid.Views.Grid;
using DevExpress.XtraEditors;
using DevExpress.XtraTreeList;
using DevExpress.XtraTreeList.Nodes;

namespace Busqueda_Avanzada
{
	/// <summary>
	/// Summary description for Form1.
	/// </summary>
	public class Form1 : System.Windows.Forms.Form
	{
		/// <summary>
		/// Entity name taken from the launch arguments and always compared in lower case. It stays
		/// null until Form1_Load assigns it, so gridView1_RowStyle checks for null before using it.
		/// </summary>
		private string entidad;
        /// <summary>
        /// Catalogue id from the arguments. It is passed to the article and liquidation loaders and
        /// shown in the title label.
        /// </summary>
        private string pIdCatalogo ;
        /// <summary>
        /// Becomes 1 after the first key press reaches Form1_KeyDown, and then stays 1.
        /// </summary>
        private int teclaPulsada;
        private DevExpress.XtraGrid.GridControl gridControl1;
        private DevExpress.XtraGrid.Views.Grid.GridView gridView1;
        private DevExpress.XtraEditors.SimpleButton cmdAceptar;
        private DevExpress.XtraEditors.TextEdit textEdit1;
        private CheckBox chkAutoFiltros;
        private Label lblEntidad;
        private DevExpress.Utils.ImageCollection imageCollection1;
        private TreeList treeList1;
        private TreeView treeView1;
        private DevExpress.XtraEditors.SimpleButton btnAgregarArticulo;
        private System.Windows.Forms.Label label1;
        private Label lbl_articulo;

		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

		/// <summary>
		/// Designer setup is wrapped so that a missing component or resource is logged and reported
		/// instead of crashing construction. Controls created after the failing step are then left
		/// unassigned.
		/// </summary>
		public Form1()
		{
			try
			{
				InitializeComponent();
			}
			catch (Exception E)
			{
                Privenex.Util.Log.Logger.Fatal("Error", E);
				MessageBox.Show("Error de instalación, componentes no encontrados. Es necesario reinstalarlos","Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
			}
		}

        private void Form1_Load(object sender, System.EventArgs e)
        {
            // The label stays visible with a not-found message only when no article id was passed;
            // otherwise it is hidden.
            if (String.IsNullOrEmpty(BusquedaExtra.Argumentos.idArticulo))
            {
                lbl_articulo.Text = "Articulo no encontrado";
            }
            else
            {
                lbl_articulo.Visible = false;
            }

            string conexion = "";
            // Connects for the CATALOGOS entity. The outcome is judged only through
            // Configuracion.Connection afterwards, and an empty value only shows a warning, so
            // loading still continues.
            Configuracion.Conectar("CATALOGOS",conexion);

            if (Configuracion.Connection == "")
            {
                MessageBox.Show("Error en la Cadena de Conexion, Entidad CATALOGOS");
            }


            // A null result turns the auto-filter row on. Otherwise only the exact text True turns
            // it on, and any other stored text turns it off. Changing Checked here also fires
            // chkAutoFiltros_CheckedChanged, which writes the value back to the store.
            string autos = Privenex.Util.Registro.GetSetting("Sistema_zaltano3", "Busqueda", "Autofiltro", "");
            if (autos == null)
            {
                this.chkAutoFiltros.Checked = true;
            }
            else
            {
                if (autos == "True")
                {
                    this.chkAutoFiltros.Checked = true;
                }
                else
                {
                    this.chkAutoFiltros.Checked = false;
                }
            }


            string carpeta;
            string pIdEmpresa;
            
            // Reading the arguments is guarded so that a failure closes the form before any data
            // loads. The return is required because Close does not stop this handler from running
            // on.
            try
            {
                entidad = BusquedaExtra.Argumentos.Entidad;
                pIdCatalogo = BusquedaExtra.Argumentos.IdCatalogo;
                // Stored folder value, later used as the initial filter on the despachos grid.
                carpeta = Privenex.Util.Registro.GetSetting("Sistema_zaltano3", "Busqueda", "Carpeta", "");
                pIdEmpresa = BusquedaExtra.Argumentos.IdEmpresa;

            }
            catch(Exception)
            {
                MessageBox.Show("Los argumentos son invalidos", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
                this.Close();
                return;
            }


            // Applies the checkbox state to the grid. The despacho_liquidaciones case below
            // overrides this and forces the filter row off.
            this.gridView1.OptionsView.ShowAutoFilterRow = this.chkAutoFiltros.Checked;
            this.lblEntidad.Text = "Búsqueda en " + entidad + " :  " + pIdCatalogo;

            // The add-article button is shown only for the catalogue list; for every other entity
            // it is hidden and disabled.
            if (entidad.ToLower() != "catalogos")
            {
                this.btnAgregarArticulo.Visible = false;
                this.btnAgregarArticulo.Enabled = false;
            }

            // Each case binds its own list to the grid. The columns are looked up by field name
            // only after DataSource is set, so every name used must match a property or column of
            // that data. A null list means the load failed, and the form is closed.
            switch (this.entidad.ToString().ToLower())
            {

                case "catalogos":
         
                    cargarcatArticulos(this.pIdCatalogo);
                    break;

                case "clientes":
                    List<AgentesBusqueda> listClie;
                    listClie = AgentesBusquedaDA.selectAll(2); //tipoAgente=2 para clientes
                    if (listClie == null)
                    {
                        MessageBox.Show("Error cargando Agentes");
                        this.Close();
                    }
                    else
                    {
                        this.gridControl1.DataSource = listClie;
                        this.gridView1.GridControl = this.gridControl1;

                        // Generadorid is hidden but still bound, because Seleccionar reads it as
                        // the returned key for clients and suppliers.
                        this.gridView1.Columns["Generadorid"].Visible = false;
                    }
                    break;

                case "proveedores":
                    List<AgentesBusqueda> listProvee;
                    // Same flow as the clients case, with agent type 5.
                    listProvee = AgentesBusquedaDA.selectAll(5);
                    if (listProvee == null)
                    {
                        MessageBox.Show("Error cargando Agentes");
                        this.Close();
                    }
                    else
                    {
                        this.gridControl1.DataSource = listProvee;
                        this.gridView1.GridControl = this.gridControl1;

                        this.gridView1.Columns["Generadorid"].Visible = false;
                   }
                    break;

                case "despachos":
                    List<INFO_DESPACHOS> listDespacho;
                    listDespacho = INFO_DESPACHOSDA.selectAll();
                    if (listDespacho == null)
                    {
                        MessageBox.Show("Error cargando Despachos");
                        this.Close();
                    }
                    else
                    {
                        this.gridControl1.DataSource = listDespacho;
                        this.gridView1.GridControl = this.gridControl1;

                        this.gridView1.Columns["DESPACHO"].MinWidth = 120;
                        this.gridView1.Columns["DESTINACION"].Caption = "DEST";
                        this.gridView1.Columns["DESTINACION"].MaxWidth = 40;
                        this.gridView1.Columns["IDENTIFICADOR_PROPIO"].Caption = "CARPETA";
                        this.gridView1.Columns["IDENTIFICADOR_PROPIO"].MinWidth = 80;
                        this.gridView1.Columns["CUIT_IMPO_EXPO"].Visible = false;
                        this.gridView1.Columns["COMPRADOR_VENDEDOR"].Visible = true; 
                        this.gridView1.Columns["PESO_BRUTO_BULTOS"].Visible = false;
                        this.gridView1.Columns["DIVISA_FOB"].Caption = "DIV";
                        this.gridView1.Columns["DIVISA_FOB"].MaxWidth = 30;
                        this.gridView1.Columns["MONTO_FOB"].Caption = "FOB";
                        this.gridView1.Columns["ESTADO_DESPACHO"].Caption = "ESTADO CONSULTA";
                        this.gridView1.Columns["RESPONSABLE"].Caption = "RESPONSABLE CONSULTA";
                        this.gridView1.Columns["FECHA_OFICIALIZACION"].Caption = "FECHA";
                        this.gridView1.Columns["FECHA_OFICIALIZACION"].MaxWidth = 70;

                        // When a folder value is stored, the list opens filtered to rows whose
                        // IDENTIFICADOR_PROPIO equals it. Single quotes are doubled, so O'Brien
                        // becomes the filter text [IDENTIFICADOR_PROPIO] = 'O''Brien'.
                        if (carpeta != string.Empty)
                        {
                            DevExpress.XtraGrid.Views.Base.ViewColumnFilterInfo infoR = new ViewColumnFilterInfo(this.gridView1.Columns["IDENTIFICADOR_PROPIO"],
                            new DevExpress.XtraGrid.Columns.ColumnFilterInfo("[IDENTIFICADOR_PROPIO] = '" + carpeta.Replace("'", "''") + "'"));
                            this.gridView1.ActiveFilter.Add(infoR);
                        }
                    }

                    break;
                case "despacho_liquidaciones":

                    List<Privenex.Persistence.DataTransfer.Despacho_Liquidaciones> listRi;
                    // Liquidations are loaded for the current catalogue id. This list is
                    // view-only: the Aceptar button is hidden, and Seleccionar returns an empty
                    // key for it.
                    listRi = Privenex.Persistence.BD.Despacho_LiquidacionesDA.selectAll(this.pIdCatalogo); 
                    if (listRi == null)
                    {
                        MessageBox.Show("Error cargando Despacho Liquidaciones");
                        this.Close();
                    }
                    else
                    {
                        this.gridControl1.DataSource = listRi;
                        this.gridView1.GridControl = this.gridControl1;

                        this.gridView1.Columns["NRO_LINEA"].Visible = false;
                        this.gridView1.Columns["LTAXABR"].Caption = "CONCEPTO";
                        this.gridView1.Columns["TIPO_OBLIGACION"].Caption = "OBLIGACION";
                        this.gridView1.Columns["MONTO_CONCEPTO"].Caption = "IMPORTE";
                        this.gridView1.Columns["MOTIVO_GARANTIA"].Visible = false;
                        this.gridView1.Columns["FECHA_VENCIMIENTO_MOTIVO"].Visible = false;
                        this.gridView1.Columns["IDN_DESPACHO"].Caption = "DESPACHO";
                        // The filter row is forced off here regardless of the saved preference,
                        // while the checkbox stays visible so the user can turn it back on.
                        this.gridView1.OptionsView.ShowAutoFilterRow = false;
                        this.chkAutoFiltros.Visible= true;
                        this.cmdAceptar.Visible = false;

                    }

                    break;

                case "carpetas":
                    // Runs only when the company id passes the numeric check; otherwise the grid
                    // stays empty. Convert.ToInt16 throws OverflowException outside -32768 to
                    // 32767, for example for 40000. getCarpetas receives 0 for carpetasAbiertas
                    // and a null agent type.
                    if (Privenex.Util.Validation.isValidNumeric(pIdEmpresa))
                    {
                        int id = Convert.ToInt16(pIdEmpresa);

                        int carpetasAbiertas= 0;
                        int? tipoAgente = null;

                        DataTable dt = new DataTable();
                        dt = DatosPersonalizadosDA.getCarpetas(id, carpetasAbiertas, tipoAgente);

                        LlenarDatosCarpeta(dt);
                    }

                    break;
                case "cuentas":
                    if (Privenex.Util.Validation.isValidNumeric(pIdEmpresa))
                    {
       
                        // Uses the same company-id check and Int16 conversion as the carpetas
                        // case. The account search receives 0 as its second argument.
                        int idEmpresa = Convert.ToInt16(pIdEmpresa);
                        List<Cuentas> listCuentas;
                        listCuentas = CuentasDA.Cuentas_Buscador_Arbol(idEmpresa, 0);
                        if (listCuentas == null)
                        {
                            MessageBox.Show("Error cargando Despacho Liquidaciones");
                            this.Close();
                        }
                        else
                        {
                            LlenarDatosCuentas(listCuentas);
                        }
                    }

                    break;
                default:
                    break;
            }

        }

        /// <summary>
        /// Binds the account list and hides Clave, which Seleccionar still reads as the returned
        /// key for cuentas.
        /// </summary>
        private void LlenarDatosCuentas(List<Cuentas> listCuentas)
        {
            this.gridControl1.DataSource = listCuentas;
            this.gridView1.GridControl = this.gridControl1;
            this.gridControl1.Refresh();

            this.gridView1.Columns["Clave"].Visible = false;
        }

        private void gridView1_CustomDrawCell(object sender, DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs e)
        {

        }

        /// <summary>
        /// Binds the folder table and hides several columns. Estado is hidden but still read by
        /// gridView1_RowStyle to colour rows, and Carpeta stays bound as the key Seleccionar
        /// returns. Every column named here must exist in the table returned by getCarpetas.
        /// </summary>
        private void LlenarDatosCarpeta(DataTable dt)
        {
            this.gridControl1.DataSource = dt;
            this.gridView1.GridControl = this.gridControl1;
            this.gridControl1.Refresh();

            this.gridView1.Columns["Cuit"].Visible = false;
            this.gridView1.Columns["Id_Agente"].Visible = false;
            this.gridView1.Columns["t_Proformas"].Visible = false;
            this.gridView1.Columns["FacturacionManual"].Visible = false;
            this.gridView1.Columns["CuitEmpresa"].Visible = false;
            this.gridView1.Columns["Estado"].Visible = false;
            this.gridView1.Columns["SoloCarpetas"].Visible = false;

            this.gridView1.Columns["t_Anticipos"].Caption = "Total Anticipos";
            this.gridView1.Columns["t_Compras"].Caption = "Total Compras";
            this.gridView1.Columns["t_Rendiciones"].Caption = "Total Rendiciones";
            this.gridView1.Columns["t_Facturas"].Caption = "Total Facturas";
            this.gridView1.Columns["NombreAgente"].MinWidth = 150;
        }

        private void chkAutoFiltros_CheckedChanged(object sender, System.EventArgs e)
        {
            // Stores the state as the text True or False, which Form1_Load compares against on the
            // next run. The filter row is then shown or hidden immediately.
            Privenex.Util.Registro.SaveSetting("Sistema_zaltano3", "Busqueda", "Autofiltro", this.chkAutoFiltros.Checked.ToString());
            this.gridView1.OptionsView.ShowAutoFilterRow = this.chkAutoFiltros.Checked;
        }

        private void cmdAceptar_Click(object sender, System.EventArgs e)
        {
            if (this.gridView1.FocusedRowHandle.ToString() == "0")
            {
            }

            // The Aceptar button and a grid double-click both reach this handler, so both paths
            // select the same way.
            Seleccionar();
        }

        /// <summary>
        /// Reads the focused row's value from the key column for the current entity, saves it under
        /// Busqueda/Key and ends the application. Nothing happens when the auto-filter row is
        /// focused, because that row holds no data.
        /// </summary>
        private void Seleccionar()
        {
            if (this.gridView1.FocusedRowHandle == GridControl.AutoFilterRowHandle) return; //Esta variable corresponde al autofilter.
            string sal;
            switch (this.entidad.ToString().ToLower())
            {
                case "catalogos":
                    // The null-conditional turns a missing cell value into null. A null key skips
                    // the save and exit at the end, so the form stays open.
                    sal = this.gridView1.GetRowCellValue(this.gridView1.FocusedRowHandle, this.gridView1.Columns["IDARTICULO"])?.ToString();
                    break;

                case "despachos":
                    sal = this.gridView1.GetRowCellValue(this.gridView1.FocusedRowHandle, this.gridView1.Columns["DESPACHO"])?.ToString();
                    break;

                case "despacho_liquidaciones":
                    // The empty key is not null, so selecting a liquidation still saves the value
                    // and exits.
                    sal = "";
                    break;

                case "cuentas":
                    sal = this.gridView1.GetRowCellValue(this.gridView1.FocusedRowHandle, this.gridView1.Columns["Clave"])?.ToString();
                    break;

                case "clientes":
                case "proveedores":
                    sal = this.gridView1.GetRowCellValue(this.gridView1.FocusedRowHandle, this.gridView1.Columns["Generadorid"])?.ToString();
                    break;

                case "carpetas":
                    sal = this.gridView1.GetRowCellValue(this.gridView1.FocusedRowHandle, this.gridView1.Columns["Carpeta"])?.ToString();
                    break;

                // Unknown entities try an idcatalogo column. Any failure, such as that column
                // being absent, ends as an empty string, so this path always saves and exits.
                default:
                    sal = null;
                    try
                    {
                    sal = this.gridView1.GetRowCellValue(this.gridView1.FocusedRowHandle, this.gridView1.Columns["idcatalogo"]).ToString();
                    }
                    catch (Exception)
                    {
                        sal = null;
                    }
                    finally
                    {
                        if (sal == null)
                        {
                            sal = "";
                        }
                    }
                    break;
            }

            // Application.Exit ends the whole program, not just this form, right after the key is
            // saved.
            if (sal != null) {
                Privenex.Util.Registro.SaveSetting("Sistema_zaltano3", "Busqueda", "Key", sal);
                Application.Exit();
            }

        }

        private void label1_Click(object sender, EventArgs e)
        {

        }

        /// <summary>
        /// Each activation refocuses the grid, opens its find panel and resets the find options to
        /// their defaults.
        /// </summary>
        private void Form1_Activated(object sender, EventArgs e)
        {
            this.gridView1.Focus();
            this.gridView1.ShowFindPanel();
            this.gridView1.OptionsFind.Reset();
        }

        private void gridView1_KeyPress(object sender, KeyPressEventArgs e)
        {
            // A carriage return typed inside the grid selects the focused row.
            if (e.KeyChar == '\r')
            {
                Seleccionar();
            }
        }

        private void gridControl1_Enter(object sender, EventArgs e)
        {
        }

        private void gridControl1_ProcessGridKey(object sender, KeyEventArgs e)
        {
        }

        /// <summary>
        /// Runs before the focused control sees the key. Return selects the focused row. F6 on a
        /// catalogue row opens FrmEdicion for that article and reloads the list after the dialog
        /// closes. The key is always passed on to the base class afterwards, so other controls
        /// still receive it.
        /// </summary>
        protected override bool ProcessCmdKey(ref Message msg, Keys keyData)
        {

            if (keyData == Keys.Return)
            {
                Seleccionar();
            }
            else if (keyData == Keys.F6)
            {
                // The guard requires a data row, the catalogue entity and a non-null IDARTICULO
                // value, so the ToString call below cannot meet null.
                if (this.gridView1.FocusedRowHandle != GridControl.AutoFilterRowHandle && entidad.ToLower() == "catalogos" && this.gridView1.GetRowCellValue(this.gridView1.FocusedRowHandle, this.gridView1.Columns["IDARTICULO"]) != null)
                {
                    string d = this.gridView1.GetRowCellValue(this.gridView1.FocusedRowHandle, this.gridView1.Columns["IDARTICULO"]).ToString();
                    
                    // The article is fetched again by catalogue id and article id. A null result
                    // skips the dialog.
                    catarticulos dat = SqlFactoryDA.getcatarticulosDA().selectById(BusquedaExtra.Argumentos.IdCatalogo, d);
                    
                
                    if (dat != null)
                    {
                        FrmEdicion ft = new FrmEdicion(dat);
                        ft.ShowDialog();

                        // Reloads so that edits saved in the dialog appear in the grid.
                        cargarcatArticulos(BusquedaExtra.Argumentos.IdCatalogo);

                    
                    }
                }
 
            }

            return base.ProcessCmdKey(ref msg, keyData);

        }

        private void gridView1_CustomUnboundColumnData(Object sender, CustomColumnDataEventArgs e)
        {
           

        }

		/// <summary>
		/// Colours folder rows by the display text of the hidden Estado column: 0 gives Ivory, 1
		/// gives LightBlue, and any other value keeps the default. Rows for other entities are left
		/// unstyled.
		/// </summary>
		private void gridView1_RowStyle(object sender, RowStyleEventArgs e)
        {
            GridView grid = sender as GridView;
            if (entidad == null) return;
            switch (entidad.ToString().ToLower())
            {
                case "carpetas":

                    string col = grid.GetRowCellDisplayText(e.RowHandle, grid.Columns["Estado"]);
                    if (col == "0")
                        e.Appearance.BackColor = Color.Ivory;
                    if (col == "1")
                        e.Appearance.BackColor = Color.LightBlue;
                    break;
                default:
                    break;

            }
        }

        private void Form1_KeyDown(object sender, KeyEventArgs e)
        {
            // KeyPreview is on, so the form sees keys first. Escape closes the form without saving
            // any key.
            if (e.KeyCode == Keys.Escape)
            {
                this.Close();
            }
         
            if (this.teclaPulsada == 0)
            {
                this.teclaPulsada = 1;
            }
        }


        private void gridControl1_Load(object sender, EventArgs e)
        {
           
        }

        private void Form1_Shown(object sender, EventArgs e)
        {

        }

        private void Form1_Enter(object sender, EventArgs e)
        {
            
        }

        /// <summary>
        /// Opens the add-article dialog for the current catalogue and reloads the list afterwards,
        /// so a newly added article becomes visible.
        /// </summary>
        private void btnAgregarArticulo_Click(object sender, EventArgs e)
        {
            frmAltaArticulo f = new frmAltaArticulo(this.pIdCatalogo);
            f.ShowDialog();
            cargarcatArticulos(this.pIdCatalogo);
        }

        /// <summary>
        /// Loads a catalogue's articles into the grid. On a null list it shows a message, closes
        /// the form and then throws. Callers in load, F6 and add-article therefore receive an
        /// exception instead of a silent return.
        /// </summary>
        private void cargarcatArticulos(string idCatalogo)
        {
            List<catarticulosBusqueda> listCat;
            listCat = catarticulosDA.selectPorCatalogo(idCatalogo);

            if (listCat == null)
            {
                MessageBox.Show("Error buscando catarticulos");
                this.Close();
                throw new Exception("Error buscando catarticulos");
            }

            this.gridControl1.DataSource = listCat;
            this.gridView1.GridControl = this.gridControl1;
          }


        #region Windows Form Designer generated code
        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // Disposing is true only on explicit disposal; in that case the designer container is
            // released before the base class cleans up.
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Form1));
            this.gridControl1 = new DevExpress.XtraGrid.GridControl();
            this.gridView1 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.cmdAceptar = new DevExpress.XtraEditors.SimpleButton();
            this.textEdit1 = new DevExpress.XtraEditors.TextEdit();
            this.chkAutoFiltros = new System.Windows.Forms.CheckBox();
            this.lblEntidad = new System.Windows.Forms.Label();
            this.imageCollection1 = new DevExpress.Utils.ImageCollection(this.components);
            this.treeList1 = new DevExpress.XtraTreeList.TreeList();
            this.treeView1 = new System.Windows.Forms.TreeView();
            this.btnAgregarArticulo = new DevExpress.XtraEditors.SimpleButton();
            this.label1 = new System.Windows.Forms.Label();
            this.lbl_articulo = new System.Windows.Forms.Label();
            ((System.ComponentModel.ISupportInitialize)(this.gridControl1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.textEdit1.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.imageCollection1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.treeList1)).BeginInit();
            this.SuspendLayout();
            // 
            // gridControl1
            // 
            this.gridControl1.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.gridControl1.Location = new System.Drawing.Point(0, 33);
            this.gridControl1.MainView = this.gridView1;
            this.gridControl1.Name = "gridControl1";
            this.gridControl1.Size = new System.Drawing.Size(1017, 473);
            this.gridControl1.TabIndex = 1;
            this.gridControl1.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.gridView1});
            this.gridControl1.Load += new System.EventHandler(this.gridControl1_Load);
            this.gridControl1.ProcessGridKey += new System.Windows.Forms.KeyEventHandler(this.gridControl1_ProcessGridKey);
            // 
            // gridView1
            // 
            this.gridView1.GridControl = this.gridControl1;
            this.gridView1.Name = "gridView1";
            this.gridView1.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False;
            this.gridView1.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False;
            this.gridView1.OptionsBehavior.Editable = false;
            this.gridView1.OptionsFind.AlwaysVisible = true;
            this.gridView1.OptionsView.ShowAutoFilterRow = true;
            this.gridView1.OptionsView.ShowGroupPanel = false;
            this.gridView1.OptionsView.ShowHorzLines = false;
            this.gridView1.CustomDrawCell += new DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventHandler(this.gridView1_CustomDrawCell);
            this.gridView1.RowStyle += new DevExpress.XtraGrid.Views.Grid.RowStyleEventHandler(this.gridView1_RowStyle);
            this.gridView1.CustomUnboundColumnData += new DevExpress.XtraGrid.Views.Base.CustomColumnDataEventHandler(this.gridView1_CustomUnboundColumnData);
            this.gridView1.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.gridView1_KeyPress);
            this.gridView1.DoubleClick += new System.EventHandler(this.cmdAceptar_Click);
            // 
            // cmdAceptar
            // 
            this.cmdAceptar.Location = new System.Drawing.Point(721, 43);
            this.cmdAceptar.Name = "cmdAceptar";
            this.cmdAceptar.Size = new System.Drawing.Size(75, 23);
            this.cmdAceptar.TabIndex = 2;
            this.cmdAceptar.Text = "Aceptar";
            this.cmdAceptar.Click += new System.EventHandler(this.cmdAceptar_Click);
            // 
            // textEdit1
            // 
            this.textEdit1.Location = new System.Drawing.Point(721, 100);
            this.textEdit1.Name = "textEdit1";
            this.textEdit1.Size = new System.Drawing.Size(100, 20);
            this.textEdit1.TabIndex = 20;
            this.textEdit1.Visible = false;
            // 
            // chkAutoFiltros
            // 
            this.chkAutoFiltros.AutoSize = true;
            this.chkAutoFiltros.BackColor = System.Drawing.SystemColors.ControlLight;
            this.chkAutoFiltros.Location = new System.Drawing.Point(500, 49);
            this.chkAutoFiltros.Name = "chkAutoFiltros";
            this.chkAutoFiltros.Size = new System.Drawing.Size(151, 17);
            this.chkAutoFiltros.TabIndex = 3;
            this.chkAutoFiltros.Text = "Mostrar filtros de columnas";
            this.chkAutoFiltros.UseVisualStyleBackColor = false;
            this.chkAutoFiltros.CheckedChanged += new System.EventHandler(this.chkAutoFiltros_CheckedChanged);
            // 
            // lblEntidad
            // 
            this.lblEntidad.BackColor = System.Drawing.SystemColors.Control;
            this.lblEntidad.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.lblEntidad.Font = new System.Drawing.Font("Microsoft Sans Serif", 15F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblEntidad.ForeColor = System.Drawing.SystemColors.ControlDark;
            this.lblEntidad.Location = new System.Drawing.Point(3, 3);
            this.lblEntidad.Name = "lblEntidad";
            this.lblEntidad.Size = new System.Drawing.Size(846, 26);
            this.lblEntidad.TabIndex = 4;
            this.lblEntidad.Text = "Entidad";
            this.lblEntidad.Click += new System.EventHandler(this.label1_Click);
            // 
            // imageCollection1
            // 
            this.imageCollection1.ImageStream = ((DevExpress.Utils.ImageCollectionStreamer)(resources.GetObject("imageCollection1.ImageStream")));
            this.imageCollection1.Images.SetKeyName(0, "pacman.png");
            this.imageCollection1.Images.SetKeyName(1, "pacmask.png");
            // 
            // treeList1
            // 
            this.treeList1.Location = new System.Drawing.Point(486, 206);
            this.treeList1.Name = "treeList1";
            this.treeList1.Size = new System.Drawing.Size(367, 285);
            this.treeList1.TabIndex = 5;
            this.treeList1.Visible = false;
            // 
            // treeView1
            // 
            this.treeView1.Location = new System.Drawing.Point(12, 116);
            this.treeView1.Name = "treeView1";
            this.treeView1.Size = new System.Drawing.Size(468, 345);
            this.treeView1.TabIndex = 6;
            this.treeView1.Visible = false;
            // 
            // btnAgregarArticulo
            // 
            this.btnAgregarArticulo.Location = new System.Drawing.Point(802, 43);
            this.btnAgregarArticulo.Name = "btnAgregarArticulo";
            this.btnAgregarArticulo.Size = new System.Drawing.Size(101, 23);
            this.btnAgregarArticulo.TabIndex = 22;
            this.btnAgregarArticulo.Text = "Agregar artículo";
            this.btnAgregarArticulo.Click += new System.EventHandler(this.btnAgregarArticulo_Click);
            // 
            // label1
            // 
            this.label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label1.Location = new System.Drawing.Point(9, 509);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(998, 29);
            this.label1.TabIndex = 23;
            this.label1.Text = "[F6] - Para editar el articulo";
            this.label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lbl_articulo
            // 
            this.lbl_articulo.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(128)))), ((int)(((byte)(128)))));
            this.lbl_articulo.Location = new System.Drawing.Point(12, 69);
            this.lbl_articulo.Name = "lbl_articulo";
            this.lbl_articulo.Size = new System.Drawing.Size(258, 15);
            this.lbl_articulo.TabIndex = 24;
            this.lbl_articulo.Text = "--";
            // 
            // Form1
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(1019, 537);
            this.Controls.Add(this.lbl_articulo);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.btnAgregarArticulo);
            this.Controls.Add(this.treeView1);
            this.Controls.Add(this.treeList1);
            this.Controls.Add(this.lblEntidad);
            this.Controls.Add(this.chkAutoFiltros);
            this.Controls.Add(this.textEdit1);
            this.Controls.Add(this.cmdAceptar);
            this.Controls.Add(this.gridControl1);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.KeyPreview = true;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "Form1";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Búsqueda Extra - Privenex 2000";
            this.Activated += new System.EventHandler(this.Form1_Activated);
            this.Load += new System.EventHandler(this.Form1_Load);
            this.Shown += new System.EventHandler(this.Form1_Shown);
            this.Enter += new System.EventHandler(this.Form1_Enter);
            this.KeyDown += new System.Windows.Forms.KeyEventHandler(this.Form1_KeyDown);
            ((System.ComponentModel.ISupportInitialize)(this.gridControl1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.textEdit1.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.imageCollection1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.treeList1)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }
		#endregion

	}
}
