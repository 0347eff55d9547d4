/*
 * Edits one Desripcion_Anexo record in a dialog opened by a parent that implements IParameters.
 * The parent calls setParent with itself and a CRUD mode, exposes the selected row through
 * getSelectedObject, and receives the outcome through its cancel flag. On load the form gets its
 * data-access object from SqlFactoryDA, trims the toolbar and labels to the mode, and fills the
 * text boxes from the selection. Enter, F11 or the toolbar buttons route to frmInsert, frmUpdate
 * or frmDelete, which write through the data-access object and pass the parent cancel(false);
 * Escape and Salir pass cancel(true). setParent must run before the form loads, because Load reads
 * both the mode and the parent.
 */
using System;
using System.Windows.Forms;
using System.Drawing;
using System.Data;


using Privenex.Persistence;
using Privenex.Util;
using Privenex.Util.Log;
using Privenex.Util.Crud;
using Privenex.Util.Gui;


namespace Busqueda_Avanzada
{
    /// <summary>
    /// Descripción breve de frmDesripcion_Anexo.
    /// </summary>

    public class frmDesripcion_Anexo : System.Windows.Forms.Form ,IParameters
    {
        /// <summary>
        /// Record being edited; frmLoad and frmUpdate set it from the parent's selection, and
        /// frmUpdate creates a new one when the selection is null.
        /// </summary>
        private Desripcion_Anexo _Desripcion_Anexo =null;
        /// <summary>
        /// Null until the Load handler runs, so frmInsert, frmUpdate or frmDelete called earlier
        /// throw inside their try blocks and are only logged and shown.
        /// </summary>
        private Desripcion_AnexoDA _Desripcion_AnexoDA =null;

        // Todas las opciones de la barra de herramientas
        private const eToolBar todasLasOpciones = (eToolBar)0xFFFF;

        // Capa Presentacion
        public void setSelectedObject(object value)
        {
            _selectedObject = value;
        }
        // Capa Presentacion
        public object getSelectedObject()
        {
            return _selectedObject;
        }
        // Capa Presentacion
        public void setParameters(Parameters value)
        {
            _param = value;
        }
        // Capa Presentacion
        public Parameters getParameters()
        {
            return _param;
        }
        // Capa Presentacion
        public void setParent(IParameters parent, CRUD paramMode)
        {
            _parent = parent;
            _paramMode = paramMode;
        }
        // Capa Presentacion
        public IParameters getParent()
        {
            return _parent;
        }
        // Capa Presentacion
        private bool _isCancel = false;
        // Capa Presentacion
        public bool isCancel()
        {
            return _isCancel;
        }
        // Capa Presentacion
        public void cancel(Boolean value)
        {
            _isCancel = value;
        }
        // Capa Presentacion
        private IParameters _parent = null;
        // Capa Presentacion
        private CRUD _paramMode;
        // Capa Presentacion
        private Parameters _param = null;
        // Capa Presentacion
        private object _selectedObject = null;


        // Capa Presentacion
        private System.Windows.Forms.TextBox txtIdCatalogo;
        private System.Windows.Forms.Label lblIdCatalogo;

        private System.Windows.Forms.TextBox txtIdArticulo;
        private System.Windows.Forms.Label lblIdArticulo;

        private System.Windows.Forms.TextBox txtDescripcion_Anexo;
        private System.Windows.Forms.Label lblDescripcion_Anexo;
        private System.Windows.Forms.Label lblShort;
        private System.Windows.Forms.Label lblTitulo;
        private System.Windows.Forms.ToolStrip toolStripMenu;
        private ToolStripButton strBtnInsert;
        private ToolStripButton strBtnDelete;
        private ToolStripButton strBtnSalir;
        private ToolStripButton strBtnUpdate;
        private ToolStripButton strBtnSelect;
        private Button btnInsert;
        private Button btnLoad;
        private Button btnUpdate;
        private Button btnDelete;
        private ErrorProvider errorProvider1;
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// The designer sets KeyPreview to true, so the form's KeyDown handler sees keys before the
        /// focused text box does.
        /// </summary>
        public frmDesripcion_Anexo()
        {
            //
            // Necesario para admitir el Diseñador de Windows Forms
            //
            InitializeComponent();
        }

        /// <summary>
        /// Bit test that needs every bit of value to be set in _toolbar; for _toolbar =
        /// Exit|Insert, value Insert gives true and value Delete gives false.
        /// </summary>
        private bool isToolBar(eToolBar _toolbar, eToolBar value)
        {
            return ((_toolbar & value) == value);
        }

        /// <summary>
        /// Looks up a toolbar item by its Name property and removes it from the strip.
        /// </summary>
        private void RemoveItemToolBar(string nameItem)
        {
            this.toolStripMenu.Items.Remove(toolStripMenu.Items[nameItem]);
        }

        /// <summary>
        /// Each flag set in the mask removes the item of the matching name, so one combined mask
        /// can strip several buttons in a single call.
        /// </summary>
        protected void RemoveItemToolBar(eToolBar _toolbar)
        {
            if (this.isToolBar(_toolbar, eToolBar.Open))
                RemoveItemToolBar("strBtnOpen");
            if (this.isToolBar(_toolbar, eToolBar.Insert))
                RemoveItemToolBar("strBtnInsert");
            if (this.isToolBar(_toolbar, eToolBar.Delete))
                RemoveItemToolBar("strBtnDelete");
            if (this.isToolBar(_toolbar, eToolBar.Update))
                RemoveItemToolBar("strBtnUpdate");
            if (this.isToolBar(_toolbar, eToolBar.Save))
                RemoveItemToolBar("strBtnSave");
            if (this.isToolBar(_toolbar, eToolBar.SaveToCollection))
                RemoveItemToolBar("");
            if (this.isToolBar(_toolbar, eToolBar.Search))
                RemoveItemToolBar("strBtnSearch");
            if (this.isToolBar(_toolbar, eToolBar.Print))
                RemoveItemToolBar("strBtnPrint");
            if (this.isToolBar(_toolbar, eToolBar.Exit))
                RemoveItemToolBar("strBtnSalir");
            if (this.isToolBar(_toolbar, eToolBar.Select))
                RemoveItemToolBar("strBtnSelect");
            if (this.isToolBar(_toolbar, eToolBar.Email))
                RemoveItemToolBar("strBtnEmailGo");
            if (this.isToolBar(_toolbar, eToolBar.EditSchedule))
                RemoveItemToolBar("strBtnEditSchedule");
            if (this.isToolBar(_toolbar, eToolBar.DeleteSchedule))
                RemoveItemToolBar("strBtnDeleteSchedule");
            if (this.isToolBar(_toolbar, eToolBar.AddSchedule))
                RemoveItemToolBar("strBtnAddSchedule");
        }

        /// <summary>
        /// Keeps only Exit plus the one action that fits the current mode; todasLasOpciones sets
        /// the low 16 bits, so clearing two flags leaves every other known flag to be removed. Any
        /// mode outside these four cases keeps the whole toolbar.
        /// </summary>
        protected void enableToolbar(ToolStrip toolStripBar)
        {
            switch (_paramMode)
            {
                case CRUD.INSERT:
                    RemoveItemToolBar(todasLasOpciones & ~(eToolBar.Exit | eToolBar.Insert));
                    break;
                case CRUD.UPDATE:
                    RemoveItemToolBar(todasLasOpciones & ~(eToolBar.Exit | eToolBar.Update));
                    break;
                case CRUD.DELETE:
                    RemoveItemToolBar(todasLasOpciones & ~(eToolBar.Exit | eToolBar.Delete));
                    break;
                case CRUD.MODIFY:
                    RemoveItemToolBar(todasLasOpciones & ~(eToolBar.Exit | eToolBar.Select));
                    break;
            }
        }

        /// <summary>
        /// lblShort always starts with the Escape hint, and each mode appends its own shortcut; a
        /// mode outside the four cases keeps the designer's placeholder title.
        /// </summary>
        private void setTitulo()
        {
            lblShort.Text = "[ESC] Salir ";
            switch (_paramMode)
            {
                case CRUD.MODIFY:
                    lblShort.Text += "- [F11] Guardar Cambios y Salir";
                    lblTitulo.Text = "Modificando la Tarea Seleccionada.";
                    break;
                case CRUD.INSERT:
                    lblShort.Text += "- [F11] Agregar y Salir";
                    lblTitulo.Text = "Agregando Nueva Tarea.";
                    break;
                case CRUD.UPDATE:
                    lblShort.Text += "- [F11] Guardar Cambios y Salir";
                    lblTitulo.Text = "Modificando la Tarea Seleccionada.";
                    break;
                case CRUD.DELETE:
                    lblShort.Text += "- [DEL] Borrar y Salir";
                    lblTitulo.Text = "Borrando la Tarea Seleccionada.";
                    break;
            }
        }

        private void frmDesripcion_Anexo_Load(object sender, System.EventArgs e)
        {
            // location the center
            this.Top = (Screen.PrimaryScreen.WorkingArea.Height - this.Height) / 2;
            // Centers on the primary screen's working area; with a working height of 1040 and a
            // form height of 330, Top becomes (1040 - 330) / 2 = 355.
            this.Left = (Screen.PrimaryScreen.WorkingArea.Width - this.Width) / 2;

            // Creando y abriendo la conexion con el motor
            _Desripcion_AnexoDA = SqlFactoryDA.getDesripcion_AnexoDA();

            // Cargar listas desplegables
            LoadCombos();

            // Toolbar trimming and titles read _paramMode, so they show the mode set through
            // setParent before the form was loaded.
            enableToolbar(toolStripMenu);
            DecorateGui.setFocus(this.Controls);
            DecorateGui.setEnterEventAllControl(this.Controls);
            setTitulo();

            //Cargar de datos, como solo es modificar no inserta.
            if (_paramMode != CRUD.INSERT)
            {
                // Inside this check a selection that is not a Desripcion_Anexo leaves the field
                // null.
                _Desripcion_Anexo = _parent.getSelectedObject() as Desripcion_Anexo;
                if (_Desripcion_Anexo != null)
                {
                }
            }

            // The designer already hides these buttons; they stay hidden whatever the mode.
            btnInsert.Visible = false;
            btnDelete.Visible = false;
            btnUpdate.Visible = false;

            // The data-access object was created above, before any of these methods can trigger a
            // write. INSERT fills only the two ids from the selected article, UPDATE and DELETE
            // fill all three fields from the selected record, and MODIFY shows a message only.
            switch (_paramMode)
            {
                case CRUD.MODIFY:
                    frmLoadFrom();
                    break;
                case CRUD.INSERT:
                    frmLoadInsert();
                    break;
                case CRUD.UPDATE:
                    frmLoad();
                    break;
                case CRUD.DELETE:
                    frmLoad();
                    break;
            }
        }



        /// <summary>
        /// Closes even when the insert failed and returned -1, unlike frmEnter, which keeps the
        /// form open on failure.
        /// </summary>
        private void strBtnInsert_Click(object sender, System.EventArgs e)
        {
            frmInsert();
            this.Close();
        }

        /// <summary>
        /// frmDelete reports its own errors, so the form closes whether or not the row was deleted.
        /// </summary>
        private void strBtnDelete_Click(object sender, System.EventArgs e)
        {
            frmDelete();
            this.Close();
        }

        private void strBtnOpen_Click(object sender, System.EventArgs e)
        {
            frmUpdate();
            this.Close();
        }

        private void btnInsert_Click(object sender, System.EventArgs e)
        {
            frmInsert();
            this.Close();
        }

        private void btnLoad_Click(object sender, System.EventArgs e)
        {
            frmLoad();
        }

        private void btnUpdate_Click(object sender, System.EventArgs e)
        {
            frmUpdate();
            this.Close();
        }

        private void btnDelete_Click(object sender, System.EventArgs e)
        {
            frmDelete();
            this.Close();
        }

        /// <summary>
        /// Does nothing without a parent. Otherwise it passes cancel(true) to the parent and then
        /// closes.
        /// </summary>
        public void frmClose()
        {
            if (_parent != null)

            {
                _parent.cancel(true);
                this.Close();
            }
        }

        /// <summary>
        /// Return and F11 both go through frmEnter, so they do the same thing in each mode. The
        /// Insert key inserts without closing the form in any mode.
        /// </summary>
        private void frmDesripcion_Anexo_KeyDown(object sender, System.Windows.Forms.KeyEventArgs e)
        {
            switch (e.KeyCode)
            {
                case System.Windows.Forms.Keys.Escape:
                    e.Handled = true;
                    frmClose();
                    break;
                case System.Windows.Forms.Keys.Return:
                    frmEnter();
                    e.Handled = true;
                    break;
                case System.Windows.Forms.Keys.Insert:
                    frmInsert();
                    e.Handled = true;
                    break;
                case System.Windows.Forms.Keys.Delete:
                    // Delete removes the record only in delete mode.
                    if (_paramMode != CRUD.DELETE) break;
                    frmDelete();
                    this.Close();
                    e.Handled = true;
                    break;
                case System.Windows.Forms.Keys.F11:
                    frmEnter();
                    e.Handled = true;
                    break;
                default:
                    break;
            }
        }

        private void strBtnSalir_Click(object sender, System.EventArgs e)
        {
            frmClose();
        }

        private void strBtnUpdate_Click(object sender, System.EventArgs e)
        {
            frmUpdate();
            this.Close();
        }

        private void strBtnSelect_Click(object sender, System.EventArgs e)
        {
        }

        /// <summary>
        /// INSERT and UPDATE close only when the write returns zero or more, so a failed write (-1)
        /// leaves the form open for another try. DELETE closes in every case. MODIFY inserts,
        /// closes and then passes cancel(false) to the parent directly, without going through
        /// frmClose.
        /// </summary>
        public void frmEnter()
        {
            switch (_paramMode)
            {
                case CRUD.INSERT:
                    if (frmInsert() >= 0)
                    {
                        frmClose();
                    }
                    break;
                case CRUD.UPDATE:
                    if (frmUpdate() >= 0)
                    {
                        frmClose();
                    }
                    break;
                case CRUD.DELETE:
                    frmDelete();
                    frmClose();
                    break;
                case CRUD.MODIFY:
                    if (frmInsert() >= 0)
                    {
                        this.Close();
                        _parent.cancel(false);
                    }
                    break;
            }


        }

        /// <summary>
        /// Limpiar los recursos que se estén usando.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // Releases the designer's component container, which holds errorProvider1, before the
            // base form disposes its controls.
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        #region Código generado por el Diseñador de Windows Forms
        /// <summary>
        /// Método necesario para admitir el Diseñador. No se puede modificar
        /// el contenido de este método con el editor de código.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmDesripcion_Anexo));
            this.lblIdCatalogo = new System.Windows.Forms.Label();
            this.txtIdCatalogo = new System.Windows.Forms.TextBox();
            this.lblIdArticulo = new System.Windows.Forms.Label();
            this.txtIdArticulo = new System.Windows.Forms.TextBox();
            this.lblDescripcion_Anexo = new System.Windows.Forms.Label();
            this.txtDescripcion_Anexo = new System.Windows.Forms.TextBox();
            this.btnInsert = new System.Windows.Forms.Button();
            this.btnLoad = new System.Windows.Forms.Button();
            this.btnUpdate = new System.Windows.Forms.Button();
            this.btnDelete = new System.Windows.Forms.Button();
            this.errorProvider1 = new System.Windows.Forms.ErrorProvider(this.components);
            this.lblShort = new System.Windows.Forms.Label();
            this.lblTitulo = new System.Windows.Forms.Label();
            this.toolStripMenu = new System.Windows.Forms.ToolStrip();
            this.strBtnInsert = new System.Windows.Forms.ToolStripButton();
            this.strBtnDelete = new System.Windows.Forms.ToolStripButton();
            this.strBtnUpdate = new System.Windows.Forms.ToolStripButton();
            this.strBtnSelect = new System.Windows.Forms.ToolStripButton();
            this.strBtnSalir = new System.Windows.Forms.ToolStripButton();
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).BeginInit();
            this.toolStripMenu.SuspendLayout();
            this.SuspendLayout();
            // 
            // lblIdCatalogo
            // 
            this.lblIdCatalogo.AutoSize = true;
            this.lblIdCatalogo.Location = new System.Drawing.Point(30, 90);
            this.lblIdCatalogo.Name = "lblIdCatalogo";
            this.lblIdCatalogo.Size = new System.Drawing.Size(58, 13);
            this.lblIdCatalogo.TabIndex = 2;
            this.lblIdCatalogo.Text = "IdCatalogo";
            // 
            // txtIdCatalogo
            // 
            this.txtIdCatalogo.Location = new System.Drawing.Point(170, 90);
            this.txtIdCatalogo.MaxLength = 20;
            this.txtIdCatalogo.Name = "txtIdCatalogo";
            this.txtIdCatalogo.Size = new System.Drawing.Size(150, 20);
            this.txtIdCatalogo.TabIndex = 3;
            // 
            // lblIdArticulo
            // 
            this.lblIdArticulo.AutoSize = true;
            this.lblIdArticulo.Location = new System.Drawing.Point(30, 120);
            this.lblIdArticulo.Name = "lblIdArticulo";
            this.lblIdArticulo.Size = new System.Drawing.Size(51, 13);
            this.lblIdArticulo.TabIndex = 4;
            this.lblIdArticulo.Text = "IdArticulo";
            // 
            // txtIdArticulo
            // 
            this.txtIdArticulo.Location = new System.Drawing.Point(170, 120);
            this.txtIdArticulo.MaxLength = 80;
            this.txtIdArticulo.Name = "txtIdArticulo";
            this.txtIdArticulo.Size = new System.Drawing.Size(150, 20);
            this.txtIdArticulo.TabIndex = 5;
            // 
            // lblDescripcion_Anexo
            // 
            this.lblDescripcion_Anexo.AutoSize = true;
            this.lblDescripcion_Anexo.Location = new System.Drawing.Point(30, 150);
            this.lblDescripcion_Anexo.Name = "lblDescripcion_Anexo";
            this.lblDescripcion_Anexo.Size = new System.Drawing.Size(99, 13);
            this.lblDescripcion_Anexo.TabIndex = 6;
            this.lblDescripcion_Anexo.Text = "Descripcion_Anexo";
            // 
            // txtDescripcion_Anexo
            // 
            this.txtDescripcion_Anexo.Location = new System.Drawing.Point(170, 150);
            this.txtDescripcion_Anexo.MaxLength = 1073741823;
            this.txtDescripcion_Anexo.Multiline = true;
            this.txtDescripcion_Anexo.Name = "txtDescripcion_Anexo";
            this.txtDescripcion_Anexo.Size = new System.Drawing.Size(270, 111);
            this.txtDescripcion_Anexo.TabIndex = 7;
            // 
            // btnInsert
            // 
            this.btnInsert.Location = new System.Drawing.Point(333, 58);
            this.btnInsert.Name = "btnInsert";
            this.btnInsert.Size = new System.Drawing.Size(130, 31);
            this.btnInsert.TabIndex = 50;
            this.btnInsert.Text = "Agregar";
            this.btnInsert.UseVisualStyleBackColor = true;
            this.btnInsert.Visible = false;
            this.btnInsert.Click += new System.EventHandler(this.btnInsert_Click);
            // 
            // btnLoad
            // 
            this.btnLoad.Location = new System.Drawing.Point(333, 95);
            this.btnLoad.Name = "btnLoad";
            this.btnLoad.Size = new System.Drawing.Size(130, 31);
            this.btnLoad.TabIndex = 50;
            this.btnLoad.Text = "Load";
            this.btnLoad.UseVisualStyleBackColor = true;
            this.btnLoad.Visible = false;
            this.btnLoad.Click += new System.EventHandler(this.btnLoad_Click);
            // 
            // btnUpdate
            // 
            this.btnUpdate.Location = new System.Drawing.Point(333, 132);
            this.btnUpdate.Name = "btnUpdate";
            this.btnUpdate.Size = new System.Drawing.Size(130, 31);
            this.btnUpdate.TabIndex = 50;
            this.btnUpdate.Text = "Actualizar";
            this.btnUpdate.UseVisualStyleBackColor = true;
            this.btnUpdate.Visible = false;
            this.btnUpdate.Click += new System.EventHandler(this.btnUpdate_Click);
            // 
            // btnDelete
            // 
            this.btnDelete.Location = new System.Drawing.Point(333, 171);
            this.btnDelete.Name = "btnDelete";
            this.btnDelete.Size = new System.Drawing.Size(130, 31);
            this.btnDelete.TabIndex = 50;
            this.btnDelete.Text = "Borrar";
            this.btnDelete.UseVisualStyleBackColor = true;
            this.btnDelete.Visible = false;
            this.btnDelete.Click += new System.EventHandler(this.btnDelete_Click);
            // 
            // errorProvider1
            // 
            this.errorProvider1.ContainerControl = this;
            // 
            // lblShort
            // 
            this.lblShort.AutoSize = true;
            this.lblShort.Location = new System.Drawing.Point(152, 264);
            this.lblShort.Name = "lblShort";
            this.lblShort.Size = new System.Drawing.Size(168, 13);
            this.lblShort.TabIndex = 125;
            this.lblShort.Text = "[ESC] Salir  xxxxxxxxxxxxxxxxxxxxx";
            // 
            // lblTitulo
            // 
            this.lblTitulo.AutoSize = true;
            this.lblTitulo.Location = new System.Drawing.Point(12, 56);
            this.lblTitulo.Name = "lblTitulo";
            this.lblTitulo.Size = new System.Drawing.Size(181, 13);
            this.lblTitulo.TabIndex = 123;
            this.lblTitulo.Text = "Modificando xxxxxxxx Seleccionadas";
            // 
            // toolStripMenu
            // 
            this.toolStripMenu.ImageScalingSize = new System.Drawing.Size(32, 32);
            this.toolStripMenu.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.strBtnInsert,
            this.strBtnDelete,
            this.strBtnUpdate,
            this.strBtnSelect,
            this.strBtnSalir});
            this.toolStripMenu.Location = new System.Drawing.Point(0, 0);
            this.toolStripMenu.Name = "toolStripMenu";
            this.toolStripMenu.Size = new System.Drawing.Size(466, 39);
            this.toolStripMenu.TabIndex = 126;
            this.toolStripMenu.Text = "toolStripMenu";
            // 
            // strBtnInsert
            // 
            this.strBtnInsert.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.strBtnInsert.Image = global::BusquedaExtra.Properties.Resources.Agregar_32;
            this.strBtnInsert.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.strBtnInsert.Name = "strBtnInsert";
            this.strBtnInsert.Size = new System.Drawing.Size(36, 36);
            this.strBtnInsert.Text = "toolStripButton1";
            this.strBtnInsert.ToolTipText = "Agregar";
            this.strBtnInsert.Click += new System.EventHandler(this.strBtnInsert_Click);
            // 
            // strBtnDelete
            // 
            this.strBtnDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.strBtnDelete.Image = global::BusquedaExtra.Properties.Resources.Borrar_32;
            this.strBtnDelete.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.strBtnDelete.Name = "strBtnDelete";
            this.strBtnDelete.Size = new System.Drawing.Size(36, 36);
            this.strBtnDelete.Text = "toolStripButton2";
            this.strBtnDelete.ToolTipText = "Borrar";
            this.strBtnDelete.Click += new System.EventHandler(this.strBtnDelete_Click);
            // 
            // strBtnUpdate
            // 
            this.strBtnUpdate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.strBtnUpdate.Image = global::BusquedaExtra.Properties.Resources.Actualizar_32;
            this.strBtnUpdate.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.strBtnUpdate.Name = "strBtnUpdate";
            this.strBtnUpdate.Size = new System.Drawing.Size(36, 36);
            this.strBtnUpdate.Text = "Actualizar";
            this.strBtnUpdate.Click += new System.EventHandler(this.strBtnUpdate_Click);
            // 
            // strBtnSelect
            // 
            this.strBtnSelect.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.strBtnSelect.Image = global::BusquedaExtra.Properties.Resources.Select_32;
            this.strBtnSelect.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.strBtnSelect.Name = "strBtnSelect";
            this.strBtnSelect.Size = new System.Drawing.Size(36, 36);
            this.strBtnSelect.Text = "toolStripButton1";
            this.strBtnSelect.ToolTipText = "Actualizar el item seleccionado";
            this.strBtnSelect.Click += new System.EventHandler(this.strBtnSelect_Click);
            // 
            // strBtnSalir
            // 
            this.strBtnSalir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.strBtnSalir.Image = global::BusquedaExtra.Properties.Resources.Salir_32;
            this.strBtnSalir.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.strBtnSalir.Name = "strBtnSalir";
            this.strBtnSalir.Size = new System.Drawing.Size(36, 36);
            this.strBtnSalir.Text = "toolStripButton4";
            this.strBtnSalir.ToolTipText = "Salir";
            this.strBtnSalir.Click += new System.EventHandler(this.strBtnSalir_Click);
            // 
            // frmDesripcion_Anexo
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(466, 291);
            this.Controls.Add(this.btnInsert);
            this.Controls.Add(this.btnLoad);
            this.Controls.Add(this.btnUpdate);
            this.Controls.Add(this.btnDelete);
            this.Controls.Add(this.lblIdCatalogo);
            this.Controls.Add(this.txtIdCatalogo);
            this.Controls.Add(this.lblIdArticulo);
            this.Controls.Add(this.txtIdArticulo);
            this.Controls.Add(this.lblDescripcion_Anexo);
            this.Controls.Add(this.txtDescripcion_Anexo);
            this.Controls.Add(this.toolStripMenu);
            this.Controls.Add(this.lblShort);
            this.Controls.Add(this.lblTitulo);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.KeyPreview = true;
            this.Name = "frmDesripcion_Anexo";
            this.Text = "Edición Desripción Anexo";
            this.Load += new System.EventHandler(this.frmDesripcion_Anexo_Load);
            this.KeyDown += new System.Windows.Forms.KeyEventHandler(this.frmDesripcion_Anexo_KeyDown);
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).EndInit();
            this.toolStripMenu.ResumeLayout(false);
            this.toolStripMenu.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();

        }
        #endregion

        #region Código de actualizar
        /// <summary>
        /// Copies all three text boxes onto the selected record and writes it. If the parent has no
        /// selection, a new Desripcion_Anexo is built and passed to update instead. A selection of
        /// another type throws on the cast and gives -1.
        /// </summary>
        public int frmUpdate()
        {
            try
            {
                _Desripcion_Anexo = (Desripcion_Anexo)_parent.getSelectedObject();
                if (_Desripcion_Anexo== null)
                {
                    _Desripcion_Anexo = new Desripcion_Anexo();
                }
                _Desripcion_Anexo.IdCatalogo = txtIdCatalogo.Text;
                _Desripcion_Anexo.IdArticulo = txtIdArticulo.Text;
                _Desripcion_Anexo.Descripcion_Anexo = txtDescripcion_Anexo.Text;
                _Desripcion_AnexoDA.update(_Desripcion_Anexo);
                // The finally block repeats this call, so the parent gets cancel(false) even when
                // update throws.
                _parent.cancel(false);
                return 1;
            }
            catch (Exception ex)
            {
                MyLog.getLog().Error("frmDesripcion_Anexo->frmUpdate() error:" + ex.Message);
                MessageBox.Show(ex.Message, "frmDesripcion_Anexo->frmUpdate()");
                return -1;
            }
            finally
            {
                if (_parent != null)
                    _parent.cancel(false);
            }
        }
        #endregion

        #region Código de agregar
        public int frmInsert()
        {
            try
            {
                // The selection must be an Icarticulos_vista_resultado: a null value throws on the
                // property reads below, and another type throws on the cast. Either way the method
                // returns -1.
                Icarticulos_vista_resultado objeto = ((Icarticulos_vista_resultado)this._parent.getSelectedObject());

                Desripcion_Anexo vDesripcion_Anexo = new Desripcion_Anexo();
                // Both ids come from the selected article, not from the text boxes, and only the
                // description is taken from user input.
                vDesripcion_Anexo.IdCatalogo = objeto.IdCatalogo;
                vDesripcion_Anexo.IdArticulo = objeto.IDARTICULO;
                vDesripcion_Anexo.Descripcion_Anexo = txtDescripcion_Anexo.Text;
                // Returns the data-access result unchanged; frmEnter treats any value of zero or
                // more as success.
                return _Desripcion_AnexoDA.insert(vDesripcion_Anexo);
            }
            catch (Exception ex)
            {
                MyLog.getLog().Error("frmDesripcion_Anexo->frmInsert() error:" + ex.Message);
                MessageBox.Show(ex.Message, "frmDesripcion_Anexo->frmInsert");
                return -1;
            }
            finally
            {
                if (_parent != null)
                    _parent.cancel(false);
            }
        }
        #endregion

        #region Código de borrar
        public void frmDelete()
        {
            try
            {
                // With as, a selection that is not a Desripcion_Anexo becomes null and reading
                // IdDescripcion throws, which the catch logs and shows. No row is deleted in that
                // case.
                _Desripcion_AnexoDA.deleteById((this._parent.getSelectedObject() as Desripcion_Anexo).IdDescripcion);
            }
            catch (Exception ex)
            {
                MyLog.getLog().Error("frmDesripcion_Anexo->frmDelete() error:" + ex.Message);
                MessageBox.Show(ex.Message, "frmDesripcion_Anexo->frmDelete()");
            }
            finally
            {
                if (_parent != null)
                    _parent.cancel(false);
            }
        }
        #endregion

        #region Código de load insert
        /// <summary>
        /// Shows the ids of the selected article and disables their text boxes, because frmInsert
        /// reads the ids from the selection rather than from these boxes. A null selection leaves
        /// the boxes empty and editable.
        /// </summary>
        public void frmLoadInsert()
        {
            try
            {

                Icarticulos_vista_resultado objeto = ((Icarticulos_vista_resultado)this._parent.getSelectedObject());

                if (objeto != null)
                {
                    txtIdCatalogo.Text = objeto.IdCatalogo;
                    txtIdCatalogo.Enabled = false;
                    txtIdArticulo.Text = objeto.IDARTICULO;
                    txtIdArticulo.Enabled = false;
                }
            }
            catch (Exception ex)
            {
                MyLog.getLog().Error("frmIdArticulo_Anexo->frmLoad() error:" + ex.Message);
                MessageBox.Show(ex.Message, "frmIdArticulo_Anexo->frmLoad()");
            }
            finally
            {
                if (_parent != null)
                    _parent.cancel(false);
            }
        }

        #region Código de load
        /// <summary>
        /// With no selection the mode becomes INSERT, so a later Enter or F11 inserts. The toolbar
        /// and labels set during Load stay as they were.
        /// </summary>
        public void frmLoad()
        {
            try
            {
                // A selection that is not a Desripcion_Anexo throws here, so the fields stay empty
                // and the error is logged and shown.
                _Desripcion_Anexo = (Desripcion_Anexo)_parent.getSelectedObject();
                if (_Desripcion_Anexo != null)
                {
                    txtIdCatalogo.Text = _Desripcion_Anexo.IdCatalogo;
                    txtIdArticulo.Text = _Desripcion_Anexo.IdArticulo;
                    txtDescripcion_Anexo.Text = _Desripcion_Anexo.Descripcion_Anexo;
                }
                else
                {
                    _paramMode = CRUD.INSERT;
                }
            }
            catch (Exception ex)
            {
                MyLog.getLog().Error("frmDesripcion_Anexo->frmLoad() error:" + ex.Message);
                MessageBox.Show(ex.Message, "frmDesripcion_Anexo->frmLoad()");
            }
            finally
            {
                if (_parent != null)
                    _parent.cancel(false);
            }
        }
        #endregion

        #region Código de load from
        public void frmLoadFrom()
        {
            // Reached only in MODIFY mode. It shows a message and loads nothing into the text
            // boxes.
            MessageBox.Show("Implementar el load segun la clave foranea", "frmDesripcion_Anexo->frmLoadFrom()");
        }
        #endregion



        private void LoadCombos()
        {
        }

        //Codigo de obtener la seleccion del dataGrid
        private int getTagFromSelectedRow(DataGridView dgv)
        {
            // Returns the Tag of the current cell's row converted to int, or -1 when the grid has
            // no rows. Convert.ToInt32 turns a null Tag into 0.
            if (dgv.RowCount > 0)
            {
                int mycode;
                DataGridViewCell _myCell = dgv.CurrentCell;
                mycode = Convert.ToInt32(dgv.Rows[_myCell.RowIndex].Tag);
                return mycode;
            }
            else return -1;
        }
        #endregion
    }
}
