/*
 * Shows the attachment records of one article in a grid and lets the user add, edit, delete or
 * pick one. On load it reads the parent form's selected object as an Icarticulos_vista_resultado,
 * queries attachments by its IdCatalogo and IDARTICULO, and fills a two-column grid whose rows
 * carry each record in Tag. Insert, update and delete pass their target through _selectedObject,
 * open frmAdjuntosCatarticulos modally with this form as parent and a CRUD mode, then requery and
 * refill the grid. Select hands the chosen record back to the parent and clears the parent's
 * cancel flag, while close sets it. Toolbar buttons, keys and double-click all route into these
 * same methods, and the mode given to setParent decides whether Enter and double-click edit or
 * select.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

using Privenex.Util.Crud;

using System.Data.SqlClient;
using Privenex.Util.Sql;
using Privenex.Util.Gui;

namespace Busqueda_Avanzada
{
    /// <summary>
    /// Implements IParameters so that parent and child forms can exchange the selected object and
    /// the cancel flag through matching getters and setters.
    /// </summary>
    public class frmListAdjuntosCatarticulos : Form, IParameters
    {
        /// <summary>
        /// Starts false. After the insert dialog closes, frmInsert reloads the grid only while this
        /// is still false, so a cancel(true) call on this form skips that reload.
        /// </summary>
        private bool _isCancel = false;
        /// <summary>
        /// Set by setParent. READ removes the select toolbar button on load and makes Enter and
        /// double-click open the update dialog; SELECT and every other mode make them select.
        /// </summary>
        private CRUD _paramMode;
        /// <summary>
        /// frmInsert, frmUpdate and frmDelete set _selectedObject before opening a child with this
        /// form as parent, so the target record reaches the child through this getter and setter
        /// pair.
        /// </summary>
        public void setSelectedObject(object value)
        {
            _selectedObject = value;
        }

        public object getSelectedObject()
        {
            return _selectedObject;
        }

        public void setParameters(Parameters value)
        {
            _param = value;
        }

        public Parameters getParameters()
        {
            return _param;
        }

        /// <summary>
        /// Must be called before the form loads: Load calls _parent.getSelectedObject(), and with
        /// no parent set that call throws on a null reference.
        /// </summary>
        public void setParent(IParameters parent, CRUD paramMode)
        {
            _parent = parent;
            _paramMode = paramMode;
        }

        public IParameters getParent()
        {
            return _parent;
        }

        public bool isCancel()
        {
            return _isCancel;
        }
        public void cancel(bool value)
        {
            _isCancel = value;
        }

        /// <summary>
        /// The article whose attachments are listed; its IdCatalogo and IDARTICULO key the initial
        /// load and every later reload.
        /// </summary>
        private Icarticulos_vista_resultado _Carticulos = null;                                 
        

        private List<AdjuntosCatarticulos> _listAdjuntosCatarticulos = null;

        private AdjuntosCatarticulosDA _AdjuntosCatarticulosDA = SqlFactoryDA.getAdjuntosCatarticulosDA();

        private IParameters _parent = null;
        private Parameters _param = null;
        private object _selectedObject = null;

        public frmListAdjuntosCatarticulos()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Acts only on a right click over a data row (RowIndex -1 is the header). It leaves that
        /// row as the single selection and stores its Tag in _selectedObject. Left clicks do
        /// nothing here.
        /// </summary>
        private void CellMouseClick(DataGridViewCellMouseEventArgs e, DataGridView dgv)
        {
            int _x = 0;
            int _y = 0;
            if (e.Button == MouseButtons.Right && e.RowIndex > -1)
            {
                // Clearing every other selection first makes SelectedRows[0] in
                // getTagFromSelectedRow resolve to the clicked row.
                foreach (DataGridViewRow dgvrow in dgv.SelectedRows)
                {
                    dgvrow.Selected = false;
                }
                dgv.Rows[e.RowIndex].Selected = true;

                for (int i = 0; i < e.ColumnIndex; i++)
                {
                    if (dgv.Columns[i].Displayed)
                    {
                        _x = _x + dgv.Columns[i].Width;
                    }
                }
                for (int i = 0; i < e.RowIndex; i++)
                {
                    if (dgv.Rows[i].Displayed)
                    {                        
                        _y = _y + dgv.Rows[i].Height;
                    }
                }
                _selectedObject = dgv.Rows[e.RowIndex].Tag;
            }
        }
        /// <summary>
        /// Returns the Tag record of the target row, or null when the grid has no rows. Callers
        /// treat null as nothing to act on.
        /// </summary>
        private AdjuntosCatarticulos getTagFromSelectedRow()
        {
            if (dgv.RowCount > 0)
            {
                // A selected row, such as one chosen by right-click, decides the target; otherwise
                // the row of CurrentCell does.
                if (dgv.SelectedRows.Count > 0)
                    return (AdjuntosCatarticulos)dgv.SelectedRows[0].Tag;
                AdjuntosCatarticulos el;
                DataGridViewCell dgvc = dgv.CurrentCell;
                el = (AdjuntosCatarticulos)dgv.Rows[dgvc.RowIndex].Tag;

                return el;
            }
            else
                return null;
        }
        /// <summary>
        /// Rebuilds the columns as well as the rows, so repeated refreshes never stack duplicate
        /// columns. With three records the grid gets rows 0 to 2, each tagged with its record and
        /// showing ArchivoNombre then Descripcion. A null list leaves headers with no rows.
        /// </summary>
        private void llenarGrilla(List<AdjuntosCatarticulos> _listAdjuntosCatarticulos)
        {

            dgv.Rows.Clear();
            dgv.Columns.Clear();

            // With no placeholder new-row, RowCount equals the record count, so the _row index
            // below stays in step and every row has a non-null Tag.
            dgv.AllowUserToAddRows=false;
            dgv.AutoGenerateColumns = false;
            dgv.AllowUserToDeleteRows = false;

            DataGridViewTextBoxColumn clmArchivoNombre = new DataGridViewTextBoxColumn();
            clmArchivoNombre.DataPropertyName = "ArchivoNombre";
            clmArchivoNombre.HeaderText = "ArchivoNombre";
            dgv.Columns.Add(clmArchivoNombre);
            clmArchivoNombre.Width = 200;

            DataGridViewTextBoxColumn clmDescripcion = new DataGridViewTextBoxColumn();
            clmDescripcion.DataPropertyName = "Descripcion";
            clmDescripcion.HeaderText = "Descripcion";
            dgv.Columns.Add(clmDescripcion);
            clmDescripcion.Width = 300;

            int _row = 0;            
            if (_listAdjuntosCatarticulos != null)
            {
                foreach (AdjuntosCatarticulos elAdjuntosCatarticulos in _listAdjuntosCatarticulos)
                {
                    // The grid was just cleared, so the added row lands at index _row.
                    dgv.Rows.Add();
                    dgv.Rows[_row].Tag = elAdjuntosCatarticulos;
                    
                    int idx = 0;
                    dgv[idx++, _row].Value = elAdjuntosCatarticulos.ArchivoNombre;
                    dgv[idx++, _row].Value = elAdjuntosCatarticulos.Descripcion;
                   
                    _row++;
                }
            }

            
        }

        private void frmListAdjuntosCatarticulos_Resize(object sender, EventArgs e)
        {
            doResize();
        }

        /// <summary>
        /// Positions controls from the outer form size. For example, Height 500 and Width 816 give
        /// a grid 380 high and 781 wide, and a hint label at top 455. That label is centred with
        /// integer division: 408 minus half its width.
        /// </summary>
        private void doResize()
        {
            dgv.Top = 70;
            dgv.Left = 15;
            dgv.Height = this.Height - 120;
            dgv.Width = this.Width - 35;

            lblDescripcion.Top = 55;
            lblDescripcion.Left = 15;

            lblShort.Top = this.Height - 45;
            lblShort.Left = (this.Width /2) - lblShort.Width /2;
            
        }

        /// <summary>
        /// Centres the form in the primary screen's working area; a working height of 1040 and a
        /// form height of 502 give Top 269. It then loads and shows the records and applies the
        /// layout.
        /// </summary>
        private void frmListAdjuntosCatarticulos_Load(object sender, EventArgs e)
        {
            this.Top = (Screen.PrimaryScreen.WorkingArea.Height - this.Height) / 2;
            this.Left = (Screen.PrimaryScreen.WorkingArea.Width - this.Width) / 2;
            _Carticulos = (Icarticulos_vista_resultado)_parent.getSelectedObject();
            _listAdjuntosCatarticulos = _AdjuntosCatarticulosDA.selectBy(_Carticulos.IdCatalogo, _Carticulos.IDARTICULO);
           
            llenarGrilla(_listAdjuntosCatarticulos);
            doResize();
            if (_paramMode == CRUD.READ)
            {
                // Looks the item up by its Name key, so in READ mode the toolbar offers no select
                // action.
                toolStripMenu.Items.Remove(toolStripMenu.Items["strBtnSelect"]);
            }
			
        }

        

        private void dgv_CellMouseClick(object sender, DataGridViewCellMouseEventArgs e)
        {
            this.CellMouseClick(e, (DataGridView)sender);
        }

        private void btnAgregar_Click(object sender, EventArgs e)
        {
            frmInsert();
        }

        /// <summary>
        /// Sets _selectedObject to the article itself rather than to a row, so the insert dialog
        /// gets the owning article. Always returns 0.
        /// </summary>
        public int frmInsert()
        {
            frmAdjuntosCatarticulos frm = new frmAdjuntosCatarticulos();
            _selectedObject = _Carticulos;
            frm.setParent(this, CRUD.INSERT);
            frm.ShowDialog();
            // new bool() is false, so this reads as "isCancel() is false".
            if (new bool() == isCancel())
            {
                _listAdjuntosCatarticulos = _AdjuntosCatarticulosDA.selectBy(_Carticulos.IdCatalogo, _Carticulos.IDARTICULO);
                
                llenarGrilla(_listAdjuntosCatarticulos);
            }

            return 0;
        }

        private void btnModificar_Click(object sender, EventArgs e)
        {
            frmUpdate();
        }

        public int frmUpdate()
        {
            // The selected row is used, or else the row under CurrentCell. The result is null
            // when the grid is empty, and then no dialog opens.
            _selectedObject = getTagFromSelectedRow();
            if (_selectedObject != null)
            {
                frmAdjuntosCatarticulos frm = new frmAdjuntosCatarticulos();

                frm.setParent(this, CRUD.UPDATE);
                frm.ShowDialog();
                // Unlike frmInsert, this reloads whatever the dialog's outcome was.
                _listAdjuntosCatarticulos = _AdjuntosCatarticulosDA.selectBy(_Carticulos.IdCatalogo, _Carticulos.IDARTICULO);
                llenarGrilla(_listAdjuntosCatarticulos);
            }
            return 0;
        }

        private void btnEliminar_Click(object sender, EventArgs e)
        {
            frmDelete();
        }

        /// <summary>
        /// Opens the child in DELETE mode for the target row, then always reloads. It does nothing
        /// when the grid is empty.
        /// </summary>
        public void frmDelete()
        {
             _selectedObject = getTagFromSelectedRow();
            if (_selectedObject != null)
            {
                frmAdjuntosCatarticulos frm = new frmAdjuntosCatarticulos();
                
                frm.setParent(this, CRUD.DELETE);
                frm.ShowDialog();

                _listAdjuntosCatarticulos = _AdjuntosCatarticulosDA.selectBy(_Carticulos.IdCatalogo, _Carticulos.IDARTICULO);
                llenarGrilla(_listAdjuntosCatarticulos);
            }
        }

        /// <summary>
        /// Passes the target row's record to the parent, clears the parent's cancel flag and
        /// closes. It stays open, and the parent is untouched, when the grid is empty.
        /// </summary>
        public void frmSelect()
        {    
            _selectedObject = getTagFromSelectedRow();
            if(_selectedObject != null)
            {
                if (_parent != null)
                {
                    _parent.setSelectedObject(_selectedObject);
                }

                if (_parent != null) _parent.cancel(false);
                this.Close();
            }
        }

        /// <summary>
        /// Marks the parent as cancelled before closing, so the parent can tell this apart from a
        /// selection.
        /// </summary>
        public void frmClose()
        {
            if (_parent != null) _parent.cancel(true);
            this.Close();
        }

        private void strBtnInsert_Click(object sender, EventArgs e)
        {
            frmInsert();
        }

        private void strBtnDelete_Click(object sender, EventArgs e)
        {
            frmDelete();
        }

        private void strBtnOpen_Click(object sender, EventArgs e)
        {
            frmUpdate();
        }

        private void strBtnSalir_Click(object sender, EventArgs e)
        {
            frmClose();
        }

        private void strBtnSelect_Click(object sender, EventArgs e)
        {
            frmSelect();
        }

        /// <summary>
        /// Rows below zero are header clicks and are ignored. Otherwise it follows the same mode
        /// switch as the Return key.
        /// </summary>
        private void dgv_CellMouseDoubleClick(object sender, DataGridViewCellMouseEventArgs e)
        {
            if (!(e.RowIndex < 0))
            {
                switch (_paramMode)
                {
                    case CRUD.READ:
                        frmUpdate();
                        break;
                    case CRUD.SELECT:
                        frmSelect();
                        break;
                    default:
                        frmSelect();
                        break;
                }
            }
        }

        /// <summary>
        /// Reaches the form even while the grid has focus, because InitializeComponent sets
        /// KeyPreview. Setting Handled stops each handled key from also acting on the focused
        /// control.
        /// </summary>
        private void frmListAdjuntosCatarticulos_KeyDown(object sender, KeyEventArgs e)
        {
            switch (e.KeyCode)
            {
                case Keys.F6:
                    frmUpdate();
                    e.Handled = true;
                    break;

                case Keys.Delete:
                    frmDelete();
                    e.Handled = true;
                    break;

                case Keys.Escape:
                    frmClose();
                    e.Handled = true;
                    break;

                case Keys.Return:
                    switch (_paramMode)
                    {
                        case CRUD.READ:
                            frmUpdate();
                            break;
                        case CRUD.SELECT:
                            frmSelect();
                            break;
                        default:
                            frmSelect();
                            break;
                    }
                    e.Handled = true;
                    break;

                case Keys.Insert:
                    frmInsert();
                    e.Handled = true;
                    break;
            }          
            
        }

        private void toolStripMenu_ItemClicked(object sender, ToolStripItemClickedEventArgs e)
        {

        }

        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Disposes the designer container when disposing explicitly, then defers to the base form.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Designer layout. The three buttons are hidden, so the toolbar and keys are the visible
        /// routes. The grid uses full-row selection and is edited only from code, so clicks pick
        /// whole rows.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmListAdjuntosCatarticulos));
            this.btnEliminar = new System.Windows.Forms.Button();
            this.btnModificar = new System.Windows.Forms.Button();
            this.btnAgregar = new System.Windows.Forms.Button();
            this.dgv = new Privenex.Util.Gui.DataGridViewExtended();
            this.label25 = new System.Windows.Forms.Label();
            this.lblShort = new System.Windows.Forms.Label();
            this.lblDescripcion = new System.Windows.Forms.Label();
            this.toolStripMenu = new System.Windows.Forms.ToolStrip();
            this.strBtnInsert = new System.Windows.Forms.ToolStripButton();
            this.strBtnDelete = new System.Windows.Forms.ToolStripButton();
            this.strBtnOpen = new System.Windows.Forms.ToolStripButton();
            this.strBtnSelect = new System.Windows.Forms.ToolStripButton();
            this.strBtnSalir = new System.Windows.Forms.ToolStripButton();
            ((System.ComponentModel.ISupportInitialize)(this.dgv)).BeginInit();
            this.toolStripMenu.SuspendLayout();
            this.SuspendLayout();
            // 
            // btnEliminar
            // 
            this.btnEliminar.Location = new System.Drawing.Point(640, 172);
            this.btnEliminar.Name = "btnEliminar";
            this.btnEliminar.Size = new System.Drawing.Size(79, 24);
            this.btnEliminar.TabIndex = 113;
            this.btnEliminar.Text = "Eliminar";
            this.btnEliminar.UseVisualStyleBackColor = true;
            this.btnEliminar.Visible = false;
            this.btnEliminar.Click += new System.EventHandler(this.btnEliminar_Click);
            // 
            // btnModificar
            // 
            this.btnModificar.Location = new System.Drawing.Point(508, 172);
            this.btnModificar.Name = "btnModificar";
            this.btnModificar.Size = new System.Drawing.Size(79, 24);
            this.btnModificar.TabIndex = 112;
            this.btnModificar.Text = "Modificar";
            this.btnModificar.UseVisualStyleBackColor = true;
            this.btnModificar.Visible = false;
            this.btnModificar.Click += new System.EventHandler(this.btnModificar_Click);
            // 
            // btnAgregar
            // 
            this.btnAgregar.Location = new System.Drawing.Point(376, 172);
            this.btnAgregar.Name = "btnAgregar";
            this.btnAgregar.Size = new System.Drawing.Size(79, 24);
            this.btnAgregar.TabIndex = 111;
            this.btnAgregar.Text = "Agregar";
            this.btnAgregar.UseVisualStyleBackColor = true;
            this.btnAgregar.Visible = false;
            this.btnAgregar.Click += new System.EventHandler(this.btnAgregar_Click);
            // 
            // dgv
            // 
            this.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.dgv.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically;
            this.dgv.Location = new System.Drawing.Point(12, 80);
            this.dgv.Name = "dgv";
            this.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
            this.dgv.Size = new System.Drawing.Size(757, 322);
            this.dgv.TabIndex = 110;
            this.dgv.CellMouseClick += new System.Windows.Forms.DataGridViewCellMouseEventHandler(this.dgv_CellMouseClick);
            this.dgv.CellMouseDoubleClick += new System.Windows.Forms.DataGridViewCellMouseEventHandler(this.dgv_CellMouseDoubleClick);
            // 
            // label25
            // 
            this.label25.AutoSize = true;
            this.label25.Location = new System.Drawing.Point(24, 19);
            this.label25.Name = "label25";
            this.label25.Size = new System.Drawing.Size(103, 13);
            this.label25.TabIndex = 109;
            this.label25.Text = "AdjuntosCatarticulos";
            // 
            // lblShort
            // 
            this.lblShort.AutoSize = true;
            this.lblShort.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblShort.Location = new System.Drawing.Point(116, 424);
            this.lblShort.Name = "lblShort";
            this.lblShort.Size = new System.Drawing.Size(466, 13);
            this.lblShort.TabIndex = 118;
            this.lblShort.Text = "[ESC] Salir - [ENTER] Seleccionar - [DEL] Borrar - [INS] Agregar - [F6] Modificar ";
            // 
            // lblDescripcion
            // 
            this.lblDescripcion.AutoSize = true;
            this.lblDescripcion.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblDescripcion.Location = new System.Drawing.Point(9, 47);
            this.lblDescripcion.Name = "lblDescripcion";
            this.lblDescripcion.Size = new System.Drawing.Size(172, 13);
            this.lblDescripcion.TabIndex = 109;
            this.lblDescripcion.Text = "Lista de AdjuntosCatarticulos";
            // 
            // toolStripMenu
            // 
            this.toolStripMenu.ImageScalingSize = new System.Drawing.Size(32, 32);
            this.toolStripMenu.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.strBtnInsert,
            this.strBtnDelete,
            this.strBtnOpen,
            this.strBtnSelect,
            this.strBtnSalir});
            this.toolStripMenu.Location = new System.Drawing.Point(0, 0);
            this.toolStripMenu.Name = "toolStripMenu";
            this.toolStripMenu.Size = new System.Drawing.Size(800, 39);
            this.toolStripMenu.TabIndex = 114;
            this.toolStripMenu.Text = "toolStripMenu";
            this.toolStripMenu.ItemClicked += new System.Windows.Forms.ToolStripItemClickedEventHandler(this.toolStripMenu_ItemClicked);
            // 
            // strBtnInsert
            // 
            this.strBtnInsert.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.strBtnInsert.Image = BusquedaExtra.Properties.Resources.Agregar_32;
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
            this.strBtnDelete.Image = BusquedaExtra.Properties.Resources.Borrar_32;
            this.strBtnDelete.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.strBtnDelete.Name = "strBtnDelete";
            this.strBtnDelete.Size = new System.Drawing.Size(36, 36);
            this.strBtnDelete.Text = "toolStripButton2";
            this.strBtnDelete.ToolTipText = "Borrar";
            this.strBtnDelete.Click += new System.EventHandler(this.strBtnDelete_Click);
            // 
            // strBtnOpen
            // 
            this.strBtnOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.strBtnOpen.Image = BusquedaExtra.Properties.Resources.Open_32;
            this.strBtnOpen.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.strBtnOpen.Name = "strBtnOpen";
            this.strBtnOpen.Size = new System.Drawing.Size(36, 36);
            this.strBtnOpen.Text = "toolStripButton3";
            this.strBtnOpen.ToolTipText = "Abrir";
            this.strBtnOpen.Click += new System.EventHandler(this.strBtnOpen_Click);
            // 
            // strBtnSelect
            // 
            this.strBtnSelect.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.strBtnSelect.Image = BusquedaExtra.Properties.Resources.Select_32;
            this.strBtnSelect.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.strBtnSelect.Name = "strBtnSelect";
            this.strBtnSelect.Size = new System.Drawing.Size(36, 36);
            this.strBtnSelect.Text = "toolStripButton1";
            this.strBtnSelect.ToolTipText = "Seleccionar";
            this.strBtnSelect.Click += new System.EventHandler(this.strBtnSelect_Click);
            // 
            // strBtnSalir
            // 
            this.strBtnSalir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.strBtnSalir.Image = BusquedaExtra.Properties.Resources.Salir_32;
            this.strBtnSalir.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.strBtnSalir.Name = "strBtnSalir";
            this.strBtnSalir.Size = new System.Drawing.Size(36, 36);
            this.strBtnSalir.Text = "toolStripButton4";
            this.strBtnSalir.ToolTipText = "Salir";
            this.strBtnSalir.Click += new System.EventHandler(this.strBtnSalir_Click);
            // 
            // frmListAdjuntosCatarticulos
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(800, 463);
            this.Controls.Add(this.toolStripMenu);
            this.Controls.Add(this.btnEliminar);
            this.Controls.Add(this.btnModificar);
            this.Controls.Add(this.btnAgregar);
            this.Controls.Add(this.dgv);
            this.Controls.Add(this.label25);
            this.Controls.Add(this.lblShort);
            this.Controls.Add(this.lblDescripcion);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.KeyPreview = true;
            this.Name = "frmListAdjuntosCatarticulos";
            this.Text = "Lista de Adjuntos de Artículo";
            this.Load += new System.EventHandler(this.frmListAdjuntosCatarticulos_Load);
            this.KeyDown += new System.Windows.Forms.KeyEventHandler(this.frmListAdjuntosCatarticulos_KeyDown);
            this.Resize += new System.EventHandler(this.frmListAdjuntosCatarticulos_Resize);
            ((System.ComponentModel.ISupportInitialize)(this.dgv)).EndInit();
            this.toolStripMenu.ResumeLayout(false);
            this.toolStripMenu.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        private System.Windows.Forms.Button btnEliminar;
        private System.Windows.Forms.Button btnModificar;
        private System.Windows.Forms.Button btnAgregar;
        private System.Windows.Forms.Label label25;
        private System.Windows.Forms.Label lblShort;
        private System.Windows.Forms.Label lblDescripcion;
        private System.Windows.Forms.ToolStrip toolStripMenu;
        private System.Windows.Forms.ToolStripButton strBtnInsert;
        private System.Windows.Forms.ToolStripButton strBtnDelete;
        private System.Windows.Forms.ToolStripButton strBtnOpen;
        private System.Windows.Forms.ToolStripButton strBtnSalir;
        private System.Windows.Forms.ToolStripButton strBtnSelect;
        private Privenex.Util.Gui.DataGridViewExtended dgv;
    }
}
