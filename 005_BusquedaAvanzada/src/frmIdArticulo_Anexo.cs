/*
 * Runs a small dialog that edits one link between a catalogue item and an annex code, driven by a
 * parent form that implements IParameters. The parent passes itself and a CRUD mode through
 * setParent, and Load reads both, so that call is needed before the form is shown. On Load the
 * form gets a data-access object from SqlFactoryDA, removes the toolbar buttons that don't fit the
 * mode, sets the title labels, and fills the text boxes from the parent's selected object. The
 * insert, update and delete methods write through the data-access layer and report failures with a
 * log entry and a message box. In their finally blocks they set the parent's cancel flag to false,
 * while Escape and Salir set it to true.
 */
using System;
using System.Windows.Forms;
using System.Collections.Generic;
using Privenex.Util.Crud;
using Privenex.Util.Log;
using Privenex.Util.Gui;

namespace Busqueda_Avanzada
{
    public partial class frmIdArticulo_Anexo : Form, IParameters
    {
        /// <summary>
        /// Changed only through cancel(); this form's own methods set the parent's flag, never this
        /// one.
        /// </summary>
        private bool _isCancel;
        /// <summary>
        /// Chooses which toolbar buttons stay, the label texts, how fields are loaded and what
        /// Enter or F11 does. frmLoad can switch it to INSERT when the parent has nothing selected.
        /// </summary>
        private CRUD _paramMode;

        /// <summary>
        /// Kept for callers only; this form reads the parent's selected object, never its own.
        /// </summary>
        public void setSelectedObject(object value) { _selectedObject = value; }
        public object getSelectedObject() { return _selectedObject; }
        public void setParameters(Parameters value) { _param = value; }
        public Parameters getParameters() { return _param; }
        /// <summary>
        /// Stores the parent whose selection and cancel flag the form uses, together with the mode
        /// for this session.
        /// </summary>
        public void setParent(IParameters parent, CRUD paramMode)
        {
            _parent = parent;
            _paramMode = paramMode;
        }
        public IParameters getParent() { return _parent; }
        public bool isCancel() { return _isCancel; }
        public void cancel(bool value) { _isCancel = value; }
        /// <summary>
        /// The link being edited. Load sets it for every mode except insert, and frmUpdate compares
        /// its code with the text box.
        /// </summary>
        IdArticulo_Anexos _IdArticulo_Anexo = null;
        /// <summary>
        /// Created in Load. Inserts go through this instance, while deletes fetch a new one from
        /// SqlFactoryDA.
        /// </summary>
        IdArticulo_AnexoDA _IdArticulo_AnexoDA = null;
        IParameters _parent = null;
        Parameters _param = null;
        object _selectedObject = null;

        public frmIdArticulo_Anexo()
        {
            InitializeComponent();
        }
        // Utils
        bool isToolBar(eToolBar _toolbar, eToolBar value) { return (_toolbar & value) == value; }
        /// <summary>
        /// Looks the item up by its Name property in the strip's own collection.
        /// </summary>
        void RemoveItemToolBar(string nameItem)
        {
            toolStripMenu.Items.Remove(toolStripMenu.Items[nameItem]);
        }
        /// <summary>
        /// Each flag is tested on its own, so a combined mask removes one button per flag it
        /// contains.
        /// </summary>
        protected void RemoveItemToolBar(eToolBar _toolbar)
        {
            if (isToolBar(_toolbar, eToolBar.tlbOpen)) { RemoveItemToolBar("strBtnOpen"); }
            if (isToolBar(_toolbar, eToolBar.tlbInsert))    { RemoveItemToolBar("strBtnInsert"); }
            if (isToolBar(_toolbar, eToolBar.tlbDelete))    { RemoveItemToolBar("strBtnDelete"); }
            if (isToolBar(_toolbar, eToolBar.tlbUpdate))    { RemoveItemToolBar("strBtnUpdate"); }
            if (isToolBar(_toolbar, eToolBar.tlbSave))    { RemoveItemToolBar("strBtnSave"); }

            if (isToolBar(_toolbar, eToolBar.tlbNavigator)) { RemoveItemToolBar(""); }
            if (isToolBar(_toolbar, eToolBar.tlbSearch))    { RemoveItemToolBar("strBtnSearch"); }
            if (isToolBar(_toolbar, eToolBar.tlbPrint)) { RemoveItemToolBar("strBtnPrint"); }
            if (isToolBar(_toolbar, eToolBar.tlbSalir))     { RemoveItemToolBar("strBtnSalir"); }
            if (isToolBar(_toolbar, eToolBar.tlbSelect)) { RemoveItemToolBar("strBtnSelect"); }

            if(isToolBar(_toolbar, eToolBar.tlbEmailGo)) { RemoveItemToolBar("strBtnEmailGo"); }
            if(isToolBar(_toolbar, eToolBar.tlbEditSchedule)) { RemoveItemToolBar("strBtnEditSchedule"); }
            if(isToolBar(_toolbar, eToolBar.tlbDeleteSchedule)) { RemoveItemToolBar("strBtnDeleteSchedule"); }
            if(isToolBar(_toolbar, eToolBar.tlbAddSchedule)) { RemoveItemToolBar("strBtnAddSchedule"); }
        }
        /// <summary>
        /// Only _paramMode decides which buttons survive. A mode outside the four cases leaves the
        /// strip untouched.
        /// </summary>
        protected void enableToolbar(ToolStrip toolStripBar)
        {
            switch (_paramMode)
            {
                // XOR toggles the named bits, so when tlbAll has Salir and Select set, the mask
                // holds every other flag and only those two buttons remain.
                case CRUD.READ: RemoveItemToolBar(eToolBar.tlbAll ^ eToolBar.tlbSalir ^ eToolBar.tlbSelect); break;
                case CRUD.INSERT: RemoveItemToolBar(eToolBar.tlbAll ^ eToolBar.tlbSalir ^ eToolBar.tlbInsert); break;
                case CRUD.UPDATE: RemoveItemToolBar(eToolBar.tlbAll ^ eToolBar.tlbSalir ^ eToolBar.tlbUpdate); break;
                case CRUD.DELETE: RemoveItemToolBar(eToolBar.tlbAll ^ eToolBar.tlbSalir ^ eToolBar.tlbDelete); break;
            }
        }
        void setTitulo()
        {
            // Resetting the text first keeps repeated calls from stacking the suffixes.
            lblShort.Text = "[ESC] Salir ";
            switch (_paramMode)
            {
                case CRUD.READ: lblShort.Text += "- [F11] Guardar Cambios y Salir";  lblTitulo.Text = "Modificando la Tarea Seleccionada."; break;
                case CRUD.INSERT: lblShort.Text += "- [F11] Agregar y Salir";        lblTitulo.Text = "Agregando Nueva Tarea."; break;
                case CRUD.UPDATE: lblShort.Text += "- [F11] Guardar Cambios y Salir";lblTitulo.Text = "Modificando la Tarea Seleccionada."; break;
                case CRUD.DELETE: lblShort.Text += "- [DEL] Borrar y Salir";         lblTitulo.Text = "Borrando la Tarea Seleccionada."; break;
            }
        }

        private void frmIdArticulo_Anexo_Load(object sender, EventArgs e)
        {
            // Centres the form in the primary screen's working area. For example, a 204-pixel-high
            // form on a 1040-pixel area gets Top = 418.
            this.Top = (System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height - this.Height) / 2;
            this.Left = (System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width - this.Width) / 2;

            // Must exist before any frmLoad or frmInsert call, because those paths use it.
            _IdArticulo_AnexoDA = SqlFactoryDA.getIdArticulo_AnexoDA();
            LoadCombos();
            enableToolbar(toolStripMenu);
            DecorateGui.setFocus(Controls);
            DecorateGui.setEnterEventAllControl(Controls);
            setTitulo();

            // In insert mode the parent's selection is a search-result row rather than a link, so
            // it isn't cast to the link type here.
            if (_paramMode != CRUD.INSERT)
            {
                _IdArticulo_Anexo = (IdArticulo_Anexos)_parent.getSelectedObject();
            }
            // The buttons stay hidden; actions come only from the toolbar and the keyboard.
            btnInsert.Visible = false;
            btnDelete.Visible = false;
            btnUpdate.Visible = false;
            switch (_paramMode)
            {
                case CRUD.READ: frmLoadFrom(); break;
                case CRUD.INSERT: frmLoadInsert(); break;
                case CRUD.UPDATE: frmLoad(); break;
                case CRUD.DELETE: frmLoad(); break;
            }
        }
        /// <summary>
        /// if clic toolStripMenu
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        
        private void strBtnInsert_Click(object sender, EventArgs e)
        {
            // Closes whether or not the insert succeeded.
            frmInsert(); Close();
        }

        private void strBtnDelete_Click(object sender, EventArgs e)
        {
            frmDelete(); Close();
        }

        private void strBtnOpen_Click(object sender, EventArgs e)
        {
            frmUpdate(); Close();
        }

        private void btnInsert_Click(object sender, EventArgs e)
        {
            // frmInsert returns -2 for a duplicate after showing its own message, and -1 after an
            // exception. Both are below zero, so a duplicate shows two message boxes before the
            // form closes.
            if(frmInsert() < 0)
            {
                MessageBox.Show("NO se puede insertar un Articulo duplicado.", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1);
            }
            Close();
        }

        private void btnLoad_Click(object sender, EventArgs e)
        {
            frmLoad();
        }

        private void btnUpdate_Click(object sender, EventArgs e)
        {
            frmUpdate(); Close();
        }

        private void btnDelete_Click(object sender, EventArgs e)
        {
            frmDelete(); Close();
        }

        /// <summary>
        /// Without a parent nothing happens, not even the close.
        /// </summary>
        public void frmClose() { if (_parent != null) { _parent.cancel(true); Close(); } }
        private void frmIdArticulo_Anexo_KeyDown(object sender, KeyEventArgs e)
        {
            // KeyPreview is set on the form, so these keys reach here before the focused control.
            // Insert adds without closing in any mode. Delete acts only in delete mode and
            // otherwise stays unhandled, so the text box still gets it.
            switch (e.KeyCode)
            {
                case Keys.Insert:  frmInsert(); e.Handled = true; break;
                case Keys.Delete:  if (_paramMode == CRUD.DELETE) { frmDelete(); Close(); e.Handled = true; } break;
                case Keys.F11:     frmEnter(); e.Handled = true; break;
                case Keys.Escape:  e.Handled = true; frmClose(); break;
                case Keys.Enter:   frmEnter(); e.Handled = true; break;
            }
        }

        private void strBtnSalir_Click(object sender, EventArgs e)
        {
            frmClose();
        }

        private void strBtnUpdate_Click(object sender, EventArgs e)
        {
            frmUpdate(); Close();
        }

        private void strBtnSelect_Click(object sender, EventArgs e)
        {

        }
        // generico
        public void frmEnter()
        {
            // Enter and F11 both land here. Insert and update close only when their result is zero
            // or more, so the user can correct the input and retry.
            switch (_paramMode)
            {
                // On success, the form closes after frmInsert has set cancel to false, so the parent
                // is left with cancel set to false.
                case CRUD.INSERT: if (frmInsert()>=0) { Close(); }  break;
                case CRUD.UPDATE: if (frmUpdate()>=0) { Close(); } break;
                // Delete ignores the outcome and always closes; frmDelete leaves the parent with
                // cancel set to false.
                case CRUD.DELETE: frmDelete(); Close(); break;
                // Read mode saves like update; after a success the parent's flag is set to false a
                // second time.
                case CRUD.READ:   if (frmUpdate()>=0) { Close(); _parent.cancel(false); } break;
            }
        }

        /// <summary>
        /// Returns 1 both when a new code was written and when the code was left unchanged, and -1
        /// after any exception. Catalogue and item come from the parent's selected link, not from
        /// the text boxes, which are disabled in this mode anyway.
        /// </summary>
        public int frmUpdate()
        {
            try
            {
                IdArticulo_Anexos old = (IdArticulo_Anexos)_parent.getSelectedObject();
                // For example, changing "A1" to "A2" writes (catalogue, item, "A2") and then
                // deletes the "A1" row. An unchanged code writes nothing.
                if (_IdArticulo_Anexo.IdArticulo_Anexo != txtIdArticulo_Anexo.Text)
                {
                    IdArticulo_Anexos newone = new IdArticulo_Anexos();
                    newone.IdCatalogo = old.IdCatalogo;
                    newone.IdArticulo = old.IdArticulo;
                    newone.IdArticulo_Anexo = txtIdArticulo_Anexo.Text;

                    // The change is an insert of a new row followed by a delete of the old one,
                    // since the code is replaced rather than edited in place. The new row is
                    // written before the old one is removed, so if the insert throws, the old link
                    // is kept.
                    _IdArticulo_AnexoDA.insert(newone);
                    // If this delete throws, the new row already exists, so both codes remain
                    // linked.
                    SqlFactoryDA.getIdArticulo_AnexoDA().delete(old);
                }
                return 1;
            }
            catch (Exception ex)
            {
                MyLog.getLog().Error("frmIdArticulo_Anexo->frmUpdate() error:" + ex.Message);
                MessageBox.Show(ex.Message, "frmIdArticulo_Anexo->frmUpdate()");
                return -1;
            }
            finally
            {
                if (_parent != null) { _parent.cancel(false); }
            }
        }

        /// <summary>
        /// Returns what the data-access insert returns, -2 for a duplicate or -1 after an
        /// exception. Only the annex code is passed to the existence check; catalogue and item are
        /// given as null.
        /// </summary>
        public int frmInsert()
        {
            try
            {
                string IdArticulo_Anexo = txtIdArticulo_Anexo.Text;
                if ( !SqlFactoryDA.getIdArticulo_AnexoDA().existBy(null, null, IdArticulo_Anexo) )
                {
                    // This cast expects the parent's selection to be a search-result row, which is
                    // what insert mode uses.
                    Icarticulos_vista_resultado obj= ((Icarticulos_vista_resultado)_parent.getSelectedObject());
                    IdArticulo_Anexos iobj =  new IdArticulo_Anexos();

                    iobj.IdCatalogo = obj != null ? obj.IdCatalogo : txtIdCatalogo.Text;
                    iobj.IdArticulo = obj != null ? obj.IDARTICULO : txtIdArticulo.Text;
                    iobj.IdArticulo_Anexo = txtIdArticulo_Anexo.Text;

                    // The new link takes catalogue and item from the parent's search row, or from
                    // the text boxes when there is none.
                    return _IdArticulo_AnexoDA.insert(iobj);
                }
                else
                {
                    MessageBox.Show("No se permiten Articulos duplicados.", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1);
                    return -2;
                }
            }
            catch (Exception ex)
            {
                MyLog.getLog().Error("frmIdArticulo_Anexo->frmInsert() error:" + ex.Message);
                MessageBox.Show(ex.Message, "frmIdArticulo_Anexo->frmInsert");
                return -1;
            }
            finally
            {
                if (_parent != null) { _parent.cancel(false); }
            }
        }

        /// <summary>
        /// Has no result, so its callers close the form even when the delete failed and only the
        /// log and message box record it.
        /// </summary>
        public void frmDelete()
        {
            try
            {
                IdArticulo_Anexos obj = (IdArticulo_Anexos)_parent.getSelectedObject();
                SqlFactoryDA.getIdArticulo_AnexoDA().delete(obj);
            }
            catch (Exception ex)
            {
                MyLog.getLog().Error("frmIdArticulo_Anexo->frmDelete() error:" + ex.Message);
                MessageBox.Show(ex.Message, "frmIdArticulo_Anexo->frmDelete()");
            }
            finally
            {
                if (_parent != null) { _parent.cancel(false); }
            }
        }

        /// <summary>
        /// With a selected row, catalogue and item are copied and locked. With none, they stay
        /// editable and frmInsert reads them from the text boxes instead.
        /// </summary>
        public void frmLoadInsert()
        {
            try
            {
                Icarticulos_vista_resultado _obj = (Icarticulos_vista_resultado)_parent.getSelectedObject();

                if (_obj != null)
                {
                    txtIdCatalogo.Text = _obj.IdCatalogo;
                    txtIdArticulo.Text = _obj.IDARTICULO;

                    txtIdCatalogo.Enabled = false;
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
                if (_parent != null) { _parent.cancel(false); }
            }
        }
        /// <summary>
        /// Reloads the selected link into the fields and locks catalogue and item so that only the
        /// annex code can change. With no selection the mode becomes INSERT, but the toolbar and
        /// labels were already set in Load and keep the original mode.
        /// </summary>
        public void frmLoad()
        {
            try
            {
                _IdArticulo_Anexo = null;
                _IdArticulo_Anexo = (IdArticulo_Anexos)_parent.getSelectedObject();

                if (_IdArticulo_Anexo != null)
                {
                    txtIdCatalogo.Text = _IdArticulo_Anexo.IdCatalogo;
                    txtIdArticulo.Text = _IdArticulo_Anexo.IdArticulo;
                    txtIdArticulo_Anexo.Text = _IdArticulo_Anexo.IdArticulo_Anexo;

                    txtIdCatalogo.Enabled = false;
                    txtIdArticulo.Enabled = false;
                }
                else
                {
                    _paramMode = CRUD.INSERT;
                }
            }
            catch (Exception ex)
            {
                MyLog.getLog().Error("frmIdArticulo_Anexo->frmLoad() error:" + ex.Message);
                MessageBox.Show(ex.Message, "frmIdArticulo_Anexo->frmLoad()");
            }
            finally
            {
                if (_parent != null) { _parent.cancel(false); }
            }
        }

        public void frmLoadFrom()
        {
            MessageBox.Show("Implementar el load segun la clave foranea", "frmIdArticulo_Anexo->frmLoadFrom()");
        }

        #region Utils
        private void LoadCombos()
        {
        }
        /// <summary>
        /// Reading a tag about DGV, represents the unique key of the table
        /// </summary>
        /// <param name="dgv"></param>
        /// <returns></returns>
        private int getTagFromSelectedRow(DataGridView dgv)
        {
            // An empty grid gives -1. Otherwise the current row's Tag is converted with
            // Convert.ToInt32, which turns a null Tag into 0.
            if (dgv.RowCount > 0)
            {
                int idtarea;
                DataGridViewCell cell = dgv.CurrentCell;
                idtarea = Convert.ToInt32(dgv.Rows[cell.RowIndex].Tag);
                return idtarea;
            }
            return -1;
        }
        #endregion
    }


}
