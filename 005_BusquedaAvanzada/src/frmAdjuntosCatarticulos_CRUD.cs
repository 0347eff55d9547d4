/*
 * Database side of the attachment form: it inserts a new attachment read from disk, updates the
 * name and description of the selected one, deletes it, and loads its fields into the text boxes.
 * Each operation reads the parent's selected object and uses the data-access object created in the
 * Load handler. Errors are logged and shown in a message box instead of being thrown, and every
 * finally block sets the parent's cancel flag to false. frmInsert returns -1 on failure or the
 * data layer's insert result, which frmEnter uses to decide whether to close.
 */
using System;
using System.Windows.Forms;
using System.IO;
using Privenex.Util.Gui;
using Privenex.Util.Log;

namespace Busqueda_Avanzada
{
    partial class frmAdjuntosCatarticulos
    {
        /// <summary>
        /// Re-reads the record by the ID of the parent's selection, then overwrites only the name
        /// and description, keeping the stored file content.
        /// </summary>
        public int frmUpdate()
        {
            try
            {
                Cursor cursorOld = this.Cursor;
                this.Cursor = Cursors.WaitCursor;

                _AdjuntosCatarticulos = (AdjuntosCatarticulos)_parent.getSelectedObject();
                _AdjuntosCatarticulos = _AdjuntosCatarticulosDA.selectById(_AdjuntosCatarticulos.ID);

                // If the record is gone, a new empty object receives the edited fields before the
                // update.
                if (_AdjuntosCatarticulos == null)
                {
                    _AdjuntosCatarticulos = new AdjuntosCatarticulos();
                }
                _AdjuntosCatarticulos.ArchivoNombre = txtArchivoNombre.Text;
                _AdjuntosCatarticulos.Descripcion = txtDescripcion.Text;

                _AdjuntosCatarticulosDA.update(_AdjuntosCatarticulos);

                _parent.cancel(false);
                this.Cursor = cursorOld;
                // Returns 1; callers close the form when the result is 0 or more.
                return 1;
            }
            catch (System.Exception excep)
            {
                MyLog.getLog().Error("frmAdjuntosCatarticulos->frmUpdate() error:" + excep.Message);
                MessageBox.Show(excep.Message, "frmAdjuntosCatarticulos->frmUpdate()");
                return 1;
            }
            finally 
            { if (_parent != null) { _parent.cancel(false); } }
        }

        public int frmInsert()
        {
            try
            {
                if ( File.Exists(txtArchivoBinario.Text) )
                {
                    FileInfo fileInfoTmp = new FileInfo(txtArchivoBinario.Text);

                    // The limit in bytes is FileMaxMB × 1024 × 1024; for example, FileMaxMB = 5
                    // caps files at 5,242,880 bytes, and a larger file is rejected with -1 before
                    // any of it is read.
                    if (fileInfoTmp.Length > (Configuracion.FileMaxMB * 1024 * 1024))
                    {
                        MessageBox.Show("El Archivo seleccionado exede el tamaño maximo de " + Configuracion.FileMaxMB + " Mb. permitido .", "",
                           MessageBoxButtons.OK, MessageBoxIcon.Error,
                           MessageBoxDefaultButton.Button1);

                        return -1;
                    }

                    Cursor cursorOld = this.Cursor;
                    this.Cursor = Cursors.WaitCursor;

                    // In Insert mode the parent's selection is the article, not an attachment; its
                    // IDARTICULO and IdCatalogo link the new attachment to it.
                    catarticulos catarticulosTmp = (catarticulos)_parent.getSelectedObject();

                    AdjuntosCatarticulos _o = new AdjuntosCatarticulos();

                    _o.IDARTICULO = catarticulosTmp.IDARTICULO;
                    _o.IdCatalogo = catarticulosTmp.IdCatalogo;
                    _o.ArchivoNombre = txtArchivoNombre.Text;
                    _o.Descripcion = txtDescripcion.Text;

                    // Loads the file into a byte array sized to the file's length.
                    FileStream fs = new FileStream(txtArchivoBinario.Text, FileMode.Open);
                    byte[] img = new byte[fs.Length];
                    fs.Read(img, 0, Convert.ToInt32(fs.Length));
                    fs.Close();
                    _o.ArchivoBinario = img;

                    this.Cursor = cursorOld;

                    // Returns the data layer's insert result, and frmEnter treats 0 or more as
                    // success.
                    return _AdjuntosCatarticulosDA.insert(_o);
                }
                else
                {
                    MessageBox.Show("El Archivo seleccionado no existe. Vuelva a seleccionar el archivo.", "",
                       MessageBoxButtons.OK, MessageBoxIcon.Error,
                       MessageBoxDefaultButton.Button1);
                    return -1;
                }

            }
            catch (System.Exception excep)
            {
                MyLog.getLog().Error("frmAdjuntosCatarticulos->frmInsert() error:" + excep.Message);
                MessageBox.Show(excep.Message, "frmAdjuntosCatarticulos->frmInsert");
                return -1;
            }
            finally 
            { if (_parent != null) { _parent.cancel(false); } }
        }

        /// <summary>
        /// Deletes by the ID of the parent's selected attachment; any error, including a selection
        /// of another type, is logged and shown.
        /// </summary>
        public void frmDelete()
        {
            try
            {
                _AdjuntosCatarticulosDA.deleteById((_parent.getSelectedObject() as AdjuntosCatarticulos).ID);
            }
            catch (System.Exception excep)
            {
                MyLog.getLog().Error("frmAdjuntosCatarticulos->frmDelete() error:" + excep.Message);
                MessageBox.Show(excep.Message, "frmAdjuntosCatarticulos->frmDelete()");
            }
            finally 
            { if (_parent != null) { _parent.cancel(false); } }
        }

        /// <summary>
        /// Copies the parent's selected attachment into the text boxes; when nothing is selected,
        /// it switches the form to Insert mode.
        /// </summary>
        public void frmLoad()
        {
            try
            {
                _AdjuntosCatarticulos = null;
                _AdjuntosCatarticulos = (AdjuntosCatarticulos)_parent.getSelectedObject();
 
                if (_AdjuntosCatarticulos != null)
                {
                    txtArchivoNombre.Text = _AdjuntosCatarticulos.ArchivoNombre;
                    txtDescripcion.Text = _AdjuntosCatarticulos.Descripcion;
                }
                else
                {
                    _paramMode = Privenex.Util.Crud.CRUD.Insert;
                }
            }
            catch (System.Exception excep)
            {
                MyLog.getLog().Error("frmAdjuntosCatarticulos->frmLoad() error:" + excep.Message);
                MessageBox.Show(excep.Message, "frmAdjuntosCatarticulos->frmLoad()");
            }
            finally 
            { if (_parent != null) { _parent.cancel(false); } }
        }

        public void frmLoadFrom()
        {
            MessageBox.Show("Implementar el load segun la clave foranea", "frmAdjuntosCatarticulos->frmLoadFrom()");
        }

        private void LoadCombos()
        {
        }

        /// <summary>
        /// Returns the Tag of the current cell's row as an int, or -1 when the grid has no rows.
        /// </summary>
        private int getTagFromSelectedRow(DataGridView dgv)
        {
            if (dgv.RowCount > 0)
            {
                int id;
                DataGridViewCell c = dgv.CurrentCell;
                id = Convert.ToInt32(dgv.Rows[c.RowIndex].Tag);
                return id;
            }
            return -1;
        }


    } // CLASS
} // NAMESPACE
