/*
 * Form for adding, editing, deleting or exporting one file attachment of an article, driven by the
 * CRUD mode and parent passed through setParent. On load it gets the data-access object from the
 * factory, trims the toolbar and sets the title and hint labels for the mode, then configures the
 * file row: Insert shows the path box and picker, Update swaps them for an export button and fills
 * the fields, and Delete fills the fields. Toolbar buttons, keys and F11 route to frmInsert,
 * frmUpdate and frmDelete in the CRUD partial, and these paths report back through the parent's
 * cancel flag. In Insert mode the parent's selected object is expected to be a catarticulos; in
 * the other modes it is expected to be an AdjuntosCatarticulos.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;
using System.IO;

using DevExpress.XtraTreeList;

using Privenex.Persistence;
using Privenex.Persistence.Mapping;
using Privenex.Persistence.TableGateway;
using Privenex.Persistence.Factory;
using Privenex.Persistence.Exception;
using Privenex.Persistence.Connection;
using Privenex.Persistence.Query.Builder;

using Privenex.Util.Crud;
using Privenex.Util.Gui;

namespace Busqueda_Avanzada
{
    public partial class frmAdjuntosCatarticulos : Form, IParameters
    {

        /// <summary>
        /// The attachment being edited or exported; taken from the parent's selected object and
        /// re-read from the data layer before an update or an export.
        /// </summary>
        protected AdjuntosCatarticulos _AdjuntosCatarticulos = null;

        /// <summary>
        /// Created in the Load handler; every insert, update, delete and export goes through it, so
        /// none of them can run before the form has loaded.
        /// </summary>
        protected AdjuntosCatarticulosDA _AdjuntosCatarticulosDA = null;

        /// <summary>
        /// Set only by the save dialog's FileOk handler, so btnExportarArchivo_Click can tell a
        /// confirmed save from a cancelled dialog.
        /// </summary>
        protected bool fileSelected = false;

        #region Variables
        // Referencia a su padre
        protected IParameters _parent = null;
        protected Parameters _param = null;
        /// <summary>
        /// Value held for callers through IParameters; this form reads its parent's selected
        /// object, not this one.
        /// </summary>
        protected object _selectedObject = null;
        #endregion

        #region Properties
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
        /// Must be called before the form loads, because the Load handler reads both the parent and
        /// the mode stored here.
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

        /// <summary>
        /// Flag exposed through IParameters; this form's own actions set the parent's flag rather
        /// than this one.
        /// </summary>
        protected bool _isCancel;

        public bool isCancel()
        {
            return _isCancel;
        }

        public void cancel(bool value)
        {
            _isCancel = value;
        }
        #endregion
        public frmAdjuntosCatarticulos()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Bit-flag test that is true only when every bit of value is set in _toolbar; for example,
        /// NEW|DELETE contains DELETE but not UPDATE.
        /// </summary>
        private bool isToolBar(eToolBar _toolbar, eToolBar value)
        {
            return ((_toolbar & value) == value);
        }
        private void RemoveItemToolBar(string nameItem)
        {
            toolStripMenu.Items.Remove(toolStripMenu.Items[nameItem]);
        }

        /// <summary>
        /// Current CRUD mode; set by setParent, and switched to Insert by frmLoad when the parent
        /// has no selection.
        /// </summary>
        Privenex.Util.Crud.CRUD _paramMode;
        /// <summary>
        /// Each flag is checked on its own, so one combined mask removes several buttons in a
        /// single call.
        /// </summary>
        protected void RemoveItemToolBar(eToolBar _toolbar)
        {
            if (isToolBar(_toolbar, eToolBar.OPEN)) RemoveItemToolBar("strBtnOpen");
            if (isToolBar(_toolbar, eToolBar.NEW)) RemoveItemToolBar("strBtnInsert");
            if (isToolBar(_toolbar, eToolBar.DELETE)) RemoveItemToolBar("strBtnDelete");
            if (isToolBar(_toolbar, eToolBar.UPDATE)) RemoveItemToolBar("strBtnUpdate");
            if (isToolBar(_toolbar, eToolBar.SAVE)) RemoveItemToolBar("strBtnSave");
            if (isToolBar(_toolbar, eToolBar.CLEAR)) RemoveItemToolBar("");
            if (isToolBar(_toolbar, eToolBar.SEARCH)) RemoveItemToolBar("strBtnSearch");
            if (isToolBar(_toolbar, eToolBar.PRINT)) RemoveItemToolBar("strBtnPrint");
            if (isToolBar(_toolbar, eToolBar.EXIT)) RemoveItemToolBar("strBtnSalir");
            if (isToolBar(_toolbar, eToolBar.SELECT)) RemoveItemToolBar("strBtnSelect");
            if (isToolBar(_toolbar, eToolBar.EMAIL)) RemoveItemToolBar("strBtnEmailGo");
            if (isToolBar(_toolbar, eToolBar.EDITSCHEDULE)) RemoveItemToolBar("strBtnEditSchedule");
            if (isToolBar(_toolbar, eToolBar.DELETESCHEDULE)) RemoveItemToolBar("strBtnDeleteSchedule");
            if (isToolBar(_toolbar, eToolBar.ADDSCHEDULE)) RemoveItemToolBar("strBtnAddSchedule");
        }
        /// <summary>
        /// Keeps only the buttons that fit the mode: InsertFrom keeps Select and Exit, Insert keeps
        /// New and Exit, Update keeps Update and Exit, and Delete keeps Delete and Exit. Any other
        /// mode leaves the toolbar as designed.
        /// </summary>
        protected void enableToolbar(ToolStrip toolStripBar)
        {
            switch (_paramMode)
            {
                case CRUD.InsertFrom:
                    RemoveItemToolBar(eToolBar.OPEN | eToolBar.NEW | eToolBar.DELETE | eToolBar.UPDATE | eToolBar.SAVE | eToolBar.CLEAR | eToolBar.SEARCH | eToolBar.PRINT | eToolBar.EMAIL | eToolBar.EDITSCHEDULE | eToolBar.DELETESCHEDULE | eToolBar.ADDSCHEDULE);
                    break;
                case CRUD.Insert:
                    RemoveItemToolBar(eToolBar.OPEN | eToolBar.DELETE | eToolBar.UPDATE | eToolBar.SAVE | eToolBar.SELECT | eToolBar.CLEAR | eToolBar.SEARCH | eToolBar.PRINT | eToolBar.EMAIL | eToolBar.EDITSCHEDULE | eToolBar.DELETESCHEDULE | eToolBar.ADDSCHEDULE);
                    break;
                case CRUD.Update:
                    RemoveItemToolBar(eToolBar.OPEN | eToolBar.NEW | eToolBar.DELETE | eToolBar.SAVE | eToolBar.SELECT | eToolBar.CLEAR | eToolBar.SEARCH | eToolBar.PRINT | eToolBar.EMAIL | eToolBar.EDITSCHEDULE | eToolBar.DELETESCHEDULE | eToolBar.ADDSCHEDULE);
                    break;
                case CRUD.Delete:
                    RemoveItemToolBar(eToolBar.OPEN | eToolBar.NEW | eToolBar.UPDATE | eToolBar.SAVE | eToolBar.SELECT | eToolBar.CLEAR | eToolBar.SEARCH | eToolBar.PRINT | eToolBar.EMAIL | eToolBar.EDITSCHEDULE | eToolBar.DELETESCHEDULE | eToolBar.ADDSCHEDULE);
                    break;
            }
        }

        /// <summary>
        /// The hint starts as "[ESC] Salir " and gets the mode's commit key appended; for example,
        /// Insert gives "[ESC] Salir - [F11] Agregar y Salir".
        /// </summary>
        private void setTitulo()
        {
            lblShort.Text = "[ESC] Salir ";

            switch (_paramMode)
            {
                case CRUD.InsertFrom:
                    {
                        lblShort.Text += "- [F11] Guardar Cambios y Salir";
                        lblTitulo.Text = "Modificando el archivo Seleccionado.";
                        break;
                    }
                case CRUD.Insert:
                    {
                        lblShort.Text += "- [F11] Agregar y Salir";
                        lblTitulo.Text = "Agregando Nuevo Archivo.";
                        break;
                    }
                case CRUD.Update:
                    {
                        lblShort.Text += "- [F11] Guardar Cambios y Salir";
                        lblTitulo.Text = "Modificando el Archivo Seleccionado.";
                        break;
                    }
                case CRUD.Delete:
                    {
                        lblShort.Text += "- [DEL] Borrar y Salir";
                        lblTitulo.Text = "Borrando el Archivo Seleccionado.";
                        break;
                    }
            }
        }

        /// <summary>
        /// The order matters: the data-access object must exist before anything is loaded, and the
        /// toolbar and titles are set from _paramMode, so setParent has to run before the form is
        /// shown.
        /// </summary>
        private void frmAdjuntosCatarticulos_Load(object sender, EventArgs e)
        {
            //Centra al Formulario.
            this.Top = (Screen.PrimaryScreen.WorkingArea.Height - this.Height) / 2;
            // Integer division centres the form; for example, a working area 1920 wide and a form
            // 524 wide give Left = (1920 - 524) / 2 = 698.
            this.Left = (Screen.PrimaryScreen.WorkingArea.Width - this.Width) / 2;

            _AdjuntosCatarticulosDA = SqlFactoryDA.getAdjuntosCatarticulosDA();
            LoadCombos();

            enableToolbar(toolStripMenu);
            DecorateGui.setFocus(Controls);
            DecorateGui.setEnterEventAllControl(Controls);
            setTitulo();
            // In every mode except Insert, the parent's selection is cast to an attachment, and
            // the cast throws if the parent holds another type.
            if (_paramMode != CRUD.Insert)
            {
                _AdjuntosCatarticulos = (AdjuntosCatarticulos)_parent.getSelectedObject();

                if (_AdjuntosCatarticulos != null)
                {
                }
            }

            // The designer buttons stay hidden; actions run through the toolbar and the keys.
            btnInsert.Visible = false;
            btnDelete.Visible = false;
            btnUpdate.Visible = false;
            switch (_paramMode)
            {
                case CRUD.InsertFrom:
                    frmLoadFrom();
                    break;
                case CRUD.Insert:
                case CRUD.Update:
                    // Insert shows the path box and picker. Update hides them, shows the export
                    // button in the same place and relabels the row, because only the name and
                    // description are edited, not the stored content.
                    if (_paramMode == CRUD.Insert)
                    {
                        txtArchivoBinario.Visible = true;
                        btnSelectFile.Visible = true;

                        btnExportarArchivo.Visible = false;
                    }
                    else
                    {
                        txtArchivoBinario.Visible = false;
                        btnSelectFile.Visible = false;

                        btnExportarArchivo.Visible = true;
                        lblArchivoBinario.Text = "Exportar:";
                        frmLoad();
                    }
                    break;
                case CRUD.Delete:
                    // Delete fills the fields so the user can see the record that will be removed.
                    frmLoad();
                    break;
            }
        }

        /// <summary>
        /// Closes even when frmInsert returns -1, unlike F11, which closes only on success.
        /// </summary>
        private void strBtnInsert_Click(object sender, EventArgs e)
        {
            frmInsert();
            this.Close();
        }

        private void strBtnDelete_Click(object sender, EventArgs e)
        {
            frmDelete();
            this.Close();
        }

        private void strBtnOpen_Click(object sender, EventArgs e)
        {
            frmUpdate();
            this.Close();
        }

        private void btnInsert_Click(object sender, EventArgs e)
        {
            frmInsert();
            this.Close();
        }

        /// <summary>
        /// Reloads the fields from the parent's selection without closing.
        /// </summary>
        private void btnLoad_Click(object sender, EventArgs e)
        {
            frmLoad();
        }

        private void btnUpdate_Click(object sender, EventArgs e)
        {
            frmUpdate();
            this.Close();
        }

        private void btnDelete_Click(object sender, EventArgs e)
        {
            frmDelete();
            this.Close();
        }

        /// <summary>
        /// Sets the parent's cancel flag to true before closing; with no parent the form stays
        /// open.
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
        /// KeyPreview is set in the designer, so these keys reach the form before the focused
        /// control.
        /// </summary>
        private void frmAdjuntosCatarticulos_KeyDown(object sender, KeyEventArgs e)
        {
            switch (e.KeyCode)
            {
                case Keys.Escape:
                    e.Handled = true;
                    frmClose();
                    break;
                // Insert runs frmInsert in any mode and leaves the form open.
                case Keys.Insert:
                    frmInsert();
                    e.Handled = true;
                    break;
                // In Delete mode, Delete removes the attachment and closes without a confirmation prompt.
                case Keys.Delete:
                    if (_paramMode != CRUD.Delete) break;
                    e.Handled = true;
                    frmDelete();
                    this.Close();
                    break;
                // Return is marked as handled, so it triggers nothing at form level.
                case Keys.Return:
                    e.Handled = true;
                    break;
                case Keys.F11:
                    e.Handled = true;
                    frmEnter(); ;
                    break;
            }
        }

        private void strBtnSalir_Click(object sender, EventArgs e)
        {
            frmClose();
        }

        private void strBtnUpdate_Click(object sender, EventArgs e)
        {
            frmUpdate();
            this.Close();
        }

        private void strBtnSelect_Click(object sender, EventArgs e)
        {
        }

        /// <summary>
        /// Insert, Update and InsertFrom close only when the result is 0 or more, so a missing,
        /// oversized or failing file keeps the form open for correction. Update closes through
        /// frmClose, which sets the parent's cancel flag to true. Delete always closes. InsertFrom
        /// closes and then sets the parent's flag to false.
        /// </summary>
        public void frmEnter()
        {
            switch (_paramMode)
            {
                case CRUD.Insert:
                    if (frmInsert() >= 0) this.Close();
                    break;
                case CRUD.Update:
                    if (frmUpdate() >= 0) frmClose();
                    break;
                case CRUD.Delete:
                    frmDelete();
                    frmClose();
                    break;

                case CRUD.InsertFrom:
                    if (frmInsert() >= 0)
                    {
                        this.Close();
                        _parent.cancel(false);
                    }
                    break;
            }
        }

        /// <summary>
        /// Accepts only a file that exists. On success the full path goes into the path box and its
        /// file name prefills the editable name; for example, "C:\docs\plano.pdf" becomes
        /// "plano.pdf".
        /// </summary>
        private void btnSelectFile_Click(object sender, EventArgs e)
        {
            System.Windows.Forms.OpenFileDialog ofd = new System.Windows.Forms.OpenFileDialog();
            DialogResult dr = ofd.ShowDialog();

            if (dr == DialogResult.OK)
            {
                   if ( File.Exists(ofd.FileName) )
                    {
                        txtArchivoBinario.Text = ofd.FileName;
                        txtArchivoNombre.Text = System.IO.Path.GetFileName(txtArchivoBinario.Text);
                    }
                    else
                    {
                        MessageBox.Show("El Archivo seleccionado no existe. Vuelva a seleccionar el archivo.", "",
                           MessageBoxButtons.OK, MessageBoxIcon.Error,
                           MessageBoxDefaultButton.Button1);
                    }
            }
        }

        /// <summary>
        /// Writes the stored bytes of the parent's selected attachment to a file the user picks.
        /// </summary>
        private void btnExportarArchivo_Click(object sender, EventArgs e)
        {
            _AdjuntosCatarticulos = (AdjuntosCatarticulos)_parent.getSelectedObject();

            // Combining with an empty first part leaves the stored name unchanged; the value is
            // replaced by the dialog's file name below.
            String FileJPG = System.IO.Path.Combine("", _AdjuntosCatarticulos.ArchivoNombre);

            SaveFileDialog saveFileDialog = new SaveFileDialog();
            saveFileDialog.RestoreDirectory = true;
            saveFileDialog.FileOk += new System.ComponentModel.CancelEventHandler(saveFileDialog_FileOk);
            saveFileDialog.Filter = "Todos los archivos|*.*";

            saveFileDialog.FileName = _AdjuntosCatarticulos.ArchivoNombre;
            saveFileDialog.Title = "Guardar archivo";

            // Reset before the dialog opens so a previous confirmation does not count; only FileOk
            // sets it.
            fileSelected = false;
            saveFileDialog.ShowDialog();
            FileJPG = saveFileDialog.FileName;
            
            // The dialog's FileName holds the prefilled name even after a cancel, so fileSelected,
            // not the name, decides whether to write.
            if (FileJPG != "")
            {
                if (fileSelected)
                {
                    //ask the user if he wants to cancel writing the file.
                    if (File.Exists(FileJPG))
                    {
                        DialogResult answer = MessageBox.Show("El archivo existe, ¿desea sobre escribirlo?",
                                                              "Adjuntos",
                                                              MessageBoxButtons.YesNo,
                                                              MessageBoxIcon.Exclamation,
                                                              MessageBoxDefaultButton.Button1);
                        if (answer == DialogResult.No) //The user changed his mind, don't save the file.
                        {
                            _parent.cancel(false);
                            return;
                        }
                    }

                    Cursor cursorOld = this.Cursor;
                    this.Cursor = Cursors.WaitCursor;

                    // Re-reads the full record by ID so the bytes written are the ones currently
                    // stored.
                    _AdjuntosCatarticulos = _AdjuntosCatarticulosDA.selectById(_AdjuntosCatarticulos.ID);

                    byte[] img = _AdjuntosCatarticulos.ArchivoBinario;

                    // FileMode.Create truncates an existing file, which is why overwriting was
                    // confirmed above.
                    FileStream fs = new FileStream(FileJPG, FileMode.Create);
                    fs.Write(img, 0, img.Length);
                    fs.Close();

                    this.Cursor = cursorOld;
                    Close();
                }
            }
            
            // Reached after a write, after a cancelled dialog or with an empty name; the "No"
            // answer sets the same flag and returns early.
            _parent.cancel(false);

        }

        /// <summary>
        /// Fires only when the user confirms a name in the save dialog.
        /// </summary>
        void saveFileDialog_FileOk(object sender, System.ComponentModel.CancelEventArgs e)
        {
            fileSelected = true;
        }



    }// CLASS
}// NAMESPACE
