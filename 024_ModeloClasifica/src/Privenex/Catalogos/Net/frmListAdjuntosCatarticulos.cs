/*
 * Shows the attachments of one article in a grid and lets the user add, edit, delete or pick one.
 * On load the article comes from the parent's selected object, its attachments are fetched by
 * catalog and article id, and each grid row keeps its entity in Tag. Add, edit and delete first
 * place the target object in _selectedObject, then open frmAdjuntosCatarticulos as a modal dialog
 * with this form as its IParameters parent, then refetch and redraw the list. Selecting hands the
 * row's entity back to the parent and clears the parent's cancel flag, while closing sets that
 * flag.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using Privenex.CargaMasiva.Net.DAL;
using Privenex.CargaMasiva.Net.DAL.Entities;
using Privenex.Util.Crud;

namespace Privenex.Catalogos.Net
{
    public partial class frmListAdjuntosCatarticulos : Form, IParameters
    {
        /// <summary>
        /// Article whose attachments are listed; read from the parent in Load and reused as the key
        /// for every refetch and as the object placed in _selectedObject before an add.
        /// </summary>
        private Icarticulos_vista_resultado _Carticulos;
        private List<AdjuntosCatarticulos> _listAdjuntosCatarticulos;
        private IParameters _parent;
        private Parameters _param;
        private Boolean _isCancel;
        /// <summary>
        /// Mode given by the parent; it decides what Enter and a double click do, and View removes
        /// the select button on load.
        /// </summary>
        private CRUD _paramMode;
        /// <summary>
        /// Object exchanged through getSelectedObject and setSelectedObject: the article before an
        /// add, the chosen attachment before an edit, delete or select.
        /// </summary>
        private object _selectedObject;

        #region IParameters Members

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
        /// Must run before the form loads, because Load reads the article from this parent's
        /// selected object.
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

        /// <summary>
        /// The dialogs opened here receive this form as parent, so they can reach this flag;
        /// frmInsert reads it afterwards to decide whether to reload.
        /// </summary>
        public void cancel(bool value)
        {
            _isCancel = value;
        }

        #endregion

        /// <summary>
        /// Data access object created when the form is constructed and used for every fetch of the
        /// list.
        /// </summary>
        private Privenex.CargaMasiva.Net.DAL.DA.AdjuntosCatarticulosDA _AdjuntosCatarticulosDA = SqlFactoryDA.getAdjuntosCatarticulosDA();
        
        public frmListAdjuntosCatarticulos()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Al recibir el evento del clic con el boton derecho selecciona el registro del click
        /// </summary>
        /// <param name="e"></param>
        /// <param name="dgv"></param>
        private void CellMouseClick(DataGridViewCellMouseEventArgs e, DataGridView dgv)
        {
            int x = 0;  //Inicializa la posicion horizontal
            int y = 0;  //Inicializa la posicion vertical

            // Only right-clicks on a data row count, since RowIndex is -1 on the column header.
            // The previous selection is cleared first so the clicked row becomes the only selected
            // one and SelectedRows[0] in getTagFromSelectedRow picks it.
            if (e.Button == MouseButtons.Right && e.RowIndex > -1)
            {
                foreach (DataGridViewRow dgr in dgv.SelectedRows)
                {
                    dgr.Selected = false;
                }
                dgv.Rows[e.RowIndex].Selected = true;

                for (int i = 0; i < e.ColumnIndex; i++)
                {
                    if (dgv.Columns[i].Displayed)
                        x += dgv.Columns[i].Width;
                }
                for (int i = 0; i < e.RowIndex; i++)
                {
                    if (dgv.Rows[i].Displayed)
                        y += dgv.Rows[i].Height;
                }

                // The row's Tag is the AdjuntosCatarticulos placed there by llenarGrilla.
                _selectedObject = dgv.Rows[e.RowIndex].Tag;
            }
        }

        /// <summary>
        /// Retorna el tag del registro seleccionado para usar en las opciones del menu
        /// </summary>
        /// <returns></returns>
        private AdjuntosCatarticulos getTagFromSelectedRow()
        {
            // An empty grid yields null, which makes frmUpdate, frmDelete and frmSelect do
            // nothing.
            if (dgv.RowCount > 0)
            {
                // A selected row, such as one chosen by right-click, decides the target; otherwise
                // the row of CurrentCell does.
                if (dgv.SelectedRows.Count > 0)
                    return (AdjuntosCatarticulos)dgv.SelectedRows[0].Tag;
                DataGridViewCell cellSelectedValue = dgv.CurrentCell;
                return (AdjuntosCatarticulos)dgv.Rows[cellSelectedValue.RowIndex].Tag;
            }
            return null;
        }

        /// <summary>
        /// Cargar la lista de datos en el Grid
        /// </summary>
        /// <param name="listAdjuntosCatarticulos"></param>
        private void llenarGrilla(List<AdjuntosCatarticulos> listAdjuntosCatarticulos)
        {
            // Clearing both rows and columns lets each call rebuild the grid from scratch, so
            // repeated reloads do not stack up duplicate columns.
            dgv.Rows.Clear();
            dgv.Columns.Clear();

            // With no new-row placeholder, the row count equals the number of entities, so the
            // index i below always points at the row just appended.
            dgv.AllowUserToAddRows = false;
            dgv.AutoGenerateColumns = false;
            dgv.AllowUserToDeleteRows = false;

                    
            DataGridViewColumn dgvc1 = new DataGridViewTextBoxColumn();
            dgvc1.DataPropertyName = "ArchivoNombre";
            dgvc1.HeaderText = "ArchivoNombre";
            dgv.Columns.Add(dgvc1);
            dgvc1.Width = 200;


            DataGridViewColumn dgvc2 = new DataGridViewTextBoxColumn();
            dgvc2.DataPropertyName = "Descripcion";
            dgvc2.HeaderText = "Descripcion";
            dgv.Columns.Add(dgvc2);
            dgvc2.Width = 300;

            // i is the row index, advanced once per entity: a list of three fills rows 0, 1 and 2.
            int i = 0;

            // A null list leaves a grid with only the two column headers.
            if (listAdjuntosCatarticulos != null)
            {
                foreach (AdjuntosCatarticulos adjuntosCatarticulos in listAdjuntosCatarticulos)
                {
                    dgv.Rows.Add();
                    dgv.Rows[i].Tag = adjuntosCatarticulos;

                    // j walks the columns in the order they were added above, 0 for ArchivoNombre
                    // and 1 for Descripcion; a new column needs a matching line here in the same
                    // position.
                    int j = 0;
                    dgv[j++, i].Value = adjuntosCatarticulos.ArchivoNombre;
                    dgv[j++, i].Value = adjuntosCatarticulos.Descripcion;

                    i++;
                }
            }
        }

        /// <summary>
        /// Evento del cambio de tamaño del formulario
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void frmListAdjuntosCatarticulos_Resize(object sender, EventArgs e)
        {
            doResize();
        }

        /// <summary>
        /// Redimensionar el formulario
        /// </summary>
        private void doResize()
        {
         // Sizes come from the outer form size, so borders and title bar fall inside these
         // margins. For a form 500 high and 816 wide the grid gets 380 by 781 and the shortcut
         // label's top sits at 455.
         dgv.Top = 70;
            dgv.Left = 15;
            dgv.Height = this.Height - 120;
            dgv.Width = this.Width - 35;

         lblDescripcion.Top = 55;
         lblDescripcion.Left = 15;
            
         lblShort.Top = this.Height - 45;
            // Centers the shortcut label: with a form 816 wide and a label 466 wide, Left = 408 -
            // 233 = 175.
            lblShort.Left = this.Width / 2 - lblShort.Width / 2;
        }

        /// <summary>
        /// Evento Load del form para cargar el Grid y centrar el formulario en la pantalla donde esta abriendo
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void frmListAdjuntosCatarticulos_Load(object sender, EventArgs e)
        {
            // Centers on the primary screen's working area: a 1040-high area and a 502-high form
            // give Top = (1040 - 502) / 2 = 269.
            this.Top = (Screen.PrimaryScreen.WorkingArea.Height - this.Height) / 2;
            this.Left = (Screen.PrimaryScreen.WorkingArea.Width - this.Width) / 2;
            // The cast requires the parent's selected object to be an Icarticulos_vista_resultado;
            // its IdCatalogo and IDARTICULO key every fetch below.
            _Carticulos = (Icarticulos_vista_resultado)_parent.getSelectedObject();
            _listAdjuntosCatarticulos = _AdjuntosCatarticulosDA.selectBy(_Carticulos.IdCatalogo, _Carticulos.IDARTICULO);
            llenarGrilla(_listAdjuntosCatarticulos);
            doResize();

            // In View mode Enter and double click open the edit dialog instead of selecting, so
            // the select button is taken off the toolbar.
            if (_paramMode == CRUD.View)
                toolStripMenu.Items.Remove(toolStripMenu.Items["strBtnSelect"]);
        }

        /// <summary>
        /// Evento para capturar el clic derecho
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void dgv_CellMouseClick(object sender, DataGridViewCellMouseEventArgs e)
        {
            CellMouseClick(e, (DataGridView)sender);
        }

        #region Eventos Menu

        /// <summary>
        /// Evento del boton agregar del grid
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void btnAgregar_Click(object sender, EventArgs e)
        {
            frmInsert();
        }

        /// <summary>
        /// Invoca al formulario de registro para agregar un nuevo registro
        /// </summary>
        public int frmInsert()
        {
            frmAdjuntosCatarticulos objForm = new frmAdjuntosCatarticulos();
            // With no row involved in an add, the article itself is put in _selectedObject, where
            // the dialog, holding this form as parent, can read it through getSelectedObject.
            this._selectedObject = _Carticulos;
            objForm.setParent(this, CRUD.Add);
            objForm.ShowDialog();
            // The list is refetched only when the cancel flag is false; edit and delete below
            // refetch whatever the dialog did.
            if (isCancel() == false)
            {

                _listAdjuntosCatarticulos = _AdjuntosCatarticulosDA.selectBy(_Carticulos.IdCatalogo, _Carticulos.IDARTICULO);
                llenarGrilla(_listAdjuntosCatarticulos);
            }
            return 0;
        }

        /// <summary>
        /// Evento del boton de modificar del grid
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void btnModificar_Click(object sender, EventArgs e)
        {
            frmUpdate();
        }

        /// <summary>
        /// Invoca al formulario de registro para editar el registro seleccionado
        /// </summary>
        public int frmUpdate()
        {
            // The selected attachment is put in _selectedObject before the edit dialog opens with
            // this form as parent; with nothing selected no dialog opens.
            this._selectedObject = getTagFromSelectedRow();
            if (this._selectedObject != null)
            {
                frmAdjuntosCatarticulos objForm = new frmAdjuntosCatarticulos();
                objForm.setParent(this, CRUD.Edit);
                objForm.ShowDialog();
                _listAdjuntosCatarticulos = _AdjuntosCatarticulosDA.selectBy(_Carticulos.IdCatalogo, _Carticulos.IDARTICULO);
                llenarGrilla(_listAdjuntosCatarticulos);
            }
            return 0;
        }

        /// <summary>
        /// Evento del boton de eliminar del grid
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void btnEliminar_Click(object sender, EventArgs e)
        {
            frmDelete();
        }

        /// <summary>
        /// Invoca el formulario de registro para eliminar el registro seleccionado
        /// </summary>
        public void frmDelete()
        {
            // Same pattern as frmUpdate, but the dialog is opened in Delete mode.
            this._selectedObject = getTagFromSelectedRow();
            if (this._selectedObject != null)
            {
                frmAdjuntosCatarticulos objForm = new frmAdjuntosCatarticulos();
                objForm.setParent(this, CRUD.Delete);
                objForm.ShowDialog();
                _listAdjuntosCatarticulos = _AdjuntosCatarticulosDA.selectBy(_Carticulos.IdCatalogo, _Carticulos.IDARTICULO);
                llenarGrilla(_listAdjuntosCatarticulos);
            }
        }

        /// <summary>
        /// Retorna al formulario padre el registro seleccionado
        /// </summary>
        public void frmSelect()
        {
            this._selectedObject = getTagFromSelectedRow();
            if (this._selectedObject != null)
            {
                // Both parent calls are skipped when the form has no parent, so it can still close
                // on its own.
                if (this._parent != null)
                {
                    this._parent.setSelectedObject(this._selectedObject);
                }
                if (this._parent != null)
                {
                    this._parent.cancel(false);
                }
                this.Close();
            }
        }

        /// <summary>
        /// Cierra el formulario sin seleccionar un registro
        /// </summary>
        public void frmClose()
        {
            // Tells the parent that nothing was chosen before closing.
            if (this._parent != null)
            {
                this._parent.cancel(true);
            }
            this.Close();
        }

        #region toolstripMenu
        /// <summary>
        /// Toolbar buttons run the same actions as the shortcut keys listed in lblShort: Insert
        /// adds, Delete removes, Open edits like F6, Select picks like Enter and Salir closes like
        /// Escape.
        /// </summary>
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
        #endregion

        #endregion

        #region Eventos Botones

        private void dgv_CellMouseDoubleClick(object sender, DataGridViewCellMouseEventArgs e)
        {
            // Header double clicks, with RowIndex -1, are ignored. In View mode the row opens in
            // the edit dialog; every other mode, including None and any unlisted value, returns
            // the row to the parent.
            if (e.RowIndex >= 0)
            {
                switch (_paramMode)
                {
                    case CRUD.Select: frmSelect(); break;
                    case CRUD.Add: frmSelect(); break;
                    case CRUD.Edit: frmSelect(); break;
                    case CRUD.View: frmUpdate(); break;
                    case CRUD.Delete: frmSelect(); break;
                    case CRUD.None: frmSelect(); break;
                    default: frmSelect(); break;
                }
            }
        }

        ///TeclasAceleradoras
        private void frmListAdjuntosCatarticulos_KeyDown(object sender, KeyEventArgs e)
        {
            switch (e.KeyCode)
            {
                // KeyPreview is on, so these keys reach the form before the grid; setting Handled
                // stops the grid from also acting on them, such as Enter moving to the next row.
                case Keys.Escape:
                    frmClose();
                    e.Handled = true;
                    break;

                case Keys.Enter:

                    // Mirrors the double click: View opens the edit dialog, any other mode selects
                    // the row.
                    switch (_paramMode)
                    {
                        case CRUD.Select:
                            frmSelect();
                            break;
                        case CRUD.Add:
                            frmSelect();
                            break;
                        case CRUD.Edit:
                            frmSelect();
                            break;
                        case CRUD.View:
                            frmUpdate();
                            break;
                        default:
                            frmSelect();
                            break;
                    }

                    e.Handled = true;
                    break;
                case Keys.Delete:
                    frmDelete();
                    e.Handled = true;
                    break;

                case Keys.Insert:
                    frmInsert();
                    e.Handled = true;
                    break;

                case Keys.F6:
                    frmUpdate();
                    e.Handled = true;
                    break;
            }
        }

        #endregion

        private void toolStripMenu_ItemClicked(object sender, ToolStripItemClickedEventArgs e)
        {

        }
    }
}
