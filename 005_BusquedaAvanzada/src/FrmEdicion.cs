using System;
using System.Windows.Forms;
using Privenex.Util.Crud;

namespace Busqueda_Avanzada
{
    /// <summary>
    /// Edits an article of the catalogue (F6 in the catalogos lookup) and opens, for it, the attachments list, the
    /// annex article codes and the annex descriptions. As their parent (IParameters) it hands them the article, or
    /// the code or description chosen in its lists, as the selected object.
    /// </summary>
    public class FrmEdicion : Form, IParameters
    {
        private readonly catarticulos _articulo;
        private object _selectedObject;
        private Parameters _param;
        private IParameters _parent;
        private bool _isCancel;

        private TextBox txtIdCatalogo, txtIdArticulo, txtNcm, txtSufijos, txtDescripcion, txtDescripcion_Maria;
        private ListBox lstCodigos, lstDescripciones;

        public FrmEdicion(Icarticulos_vista_resultado articulo)
        {
            _articulo = (catarticulos)articulo;
            InitializeComponent();
        }

        #region IParameters
        public void setSelectedObject(object value) { _selectedObject = value; }
        public object getSelectedObject() { return _selectedObject; }
        public void setParameters(Parameters value) { _param = value; }
        public Parameters getParameters() { return _param; }
        public void setParent(IParameters parent, CRUD paramMode) { _parent = parent; }
        public IParameters getParent() { return _parent; }
        public bool isCancel() { return _isCancel; }
        public void cancel(bool value) { _isCancel = value; }
        #endregion

        private void FrmEdicion_Load(object sender, EventArgs e)
        {
            txtIdCatalogo.Text = _articulo.IdCatalogo;
            txtIdArticulo.Text = _articulo.IDARTICULO;
            txtNcm.Text = _articulo.ncm;
            txtSufijos.Text = _articulo.Sufijos;
            txtDescripcion.Text = _articulo.descripcion;
            txtDescripcion_Maria.Text = _articulo.Descripcion_Maria;
            cargarAnexos();
        }

        private void cargarAnexos()
        {
            lstCodigos.DataSource = SqlFactoryDA.getIdArticulo_AnexoDA().selectBy(_articulo.IdCatalogo, _articulo.IDARTICULO);
            lstCodigos.DisplayMember = "IdArticulo_Anexo";
            lstDescripciones.DataSource = SqlFactoryDA.getDesripcion_AnexoDA().selectBy(_articulo.IdCatalogo, _articulo.IDARTICULO);
            lstDescripciones.DisplayMember = "Descripcion_Anexo";
        }

        private void btnGuardar_Click(object sender, EventArgs e)
        {
            _articulo.ncm = txtNcm.Text;
            _articulo.Sufijos = txtSufijos.Text;
            _articulo.descripcion = txtDescripcion.Text;
            _articulo.Descripcion_Maria = txtDescripcion_Maria.Text;
            _articulo.usuario = Environment.UserName;
            _articulo.fecha = DateTime.Now;
            if (SqlFactoryDA.getcatarticulosDA().update(_articulo) < 0)
            {
                MessageBox.Show("No se pudo guardar el artículo.", "Edición", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }
            Close();
        }

        /// <summary>Opens the dialog on the selected object (the article, or the chosen row) and reloads the lists after it.</summary>
        private void abrir(Form dialogo, CRUD modo, object seleccion)
        {
            if (seleccion == null) return;
            _selectedObject = seleccion;
            ((IParameters)dialogo).setParent(this, modo);
            dialogo.ShowDialog(this);
            _selectedObject = _articulo;
            cargarAnexos();
        }

        private void btnAdjuntos_Click(object sender, EventArgs e) { abrir(new frmListAdjuntosCatarticulos(), CRUD.READ, _articulo); }
        private void btnAgregarCodigo_Click(object sender, EventArgs e) { abrir(new frmIdArticulo_Anexo(), CRUD.INSERT, _articulo); }
        private void btnModificarCodigo_Click(object sender, EventArgs e) { abrir(new frmIdArticulo_Anexo(), CRUD.UPDATE, lstCodigos.SelectedItem); }
        private void btnQuitarCodigo_Click(object sender, EventArgs e) { abrir(new frmIdArticulo_Anexo(), CRUD.DELETE, lstCodigos.SelectedItem); }
        private void btnAgregarDescripcion_Click(object sender, EventArgs e) { abrir(new frmDesripcion_Anexo(), CRUD.INSERT, _articulo); }
        private void btnModificarDescripcion_Click(object sender, EventArgs e) { abrir(new frmDesripcion_Anexo(), CRUD.UPDATE, lstDescripciones.SelectedItem); }
        private void btnQuitarDescripcion_Click(object sender, EventArgs e) { abrir(new frmDesripcion_Anexo(), CRUD.DELETE, lstDescripciones.SelectedItem); }

        private void FrmEdicion_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Escape) Close();
        }

        private TextBox campo(string nombre, string etiqueta, int y, int alto)
        {
            Controls.Add(new Label { Text = etiqueta, Location = new System.Drawing.Point(12, y + 3), AutoSize = true });
            TextBox t = new TextBox { Name = nombre, Location = new System.Drawing.Point(130, y), Size = new System.Drawing.Size(400, alto), Multiline = alto > 20 };
            Controls.Add(t);
            return t;
        }

        private Button boton(string nombre, string texto, int x, int y, EventHandler clic)
        {
            Button b = new Button { Name = nombre, Text = texto, Location = new System.Drawing.Point(x, y), Size = new System.Drawing.Size(130, 23) };
            b.Click += clic;
            Controls.Add(b);
            return b;
        }

        private void InitializeComponent()
        {
            txtIdCatalogo = campo("txtIdCatalogo", "Catálogo:", 12, 20);
            txtIdCatalogo.ReadOnly = true;
            txtIdArticulo = campo("txtIdArticulo", "Artículo:", 38, 20);
            txtIdArticulo.ReadOnly = true;
            txtNcm = campo("txtNcm", "NCM:", 64, 20);
            txtSufijos = campo("txtSufijos", "Sufijos:", 90, 20);
            txtDescripcion = campo("txtDescripcion", "Descripción:", 116, 60);
            txtDescripcion_Maria = campo("txtDescripcion_Maria", "Descripción María:", 182, 40);

            Controls.Add(new Label { Text = "Códigos de artículo anexos:", Location = new System.Drawing.Point(12, 232), AutoSize = true });
            lstCodigos = new ListBox { Name = "lstCodigos", Location = new System.Drawing.Point(12, 250), Size = new System.Drawing.Size(250, 95) };
            Controls.Add(lstCodigos);
            boton("btnAgregarCodigo", "Agregar código", 12, 350, btnAgregarCodigo_Click);
            boton("btnModificarCodigo", "Modificar código", 12, 376, btnModificarCodigo_Click);
            boton("btnQuitarCodigo", "Quitar código", 12, 402, btnQuitarCodigo_Click);

            Controls.Add(new Label { Text = "Descripciones anexas:", Location = new System.Drawing.Point(280, 232), AutoSize = true });
            lstDescripciones = new ListBox { Name = "lstDescripciones", Location = new System.Drawing.Point(280, 250), Size = new System.Drawing.Size(250, 95) };
            Controls.Add(lstDescripciones);
            boton("btnAgregarDescripcion", "Agregar descripción", 280, 350, btnAgregarDescripcion_Click);
            boton("btnModificarDescripcion", "Modificar descripción", 280, 376, btnModificarDescripcion_Click);
            boton("btnQuitarDescripcion", "Quitar descripción", 280, 402, btnQuitarDescripcion_Click);

            boton("btnAdjuntos", "Adjuntos...", 12, 440, btnAdjuntos_Click);
            boton("btnGuardar", "Guardar", 264, 440, btnGuardar_Click);
            boton("btnSalir", "Salir", 400, 440, (s, e) => Close());

            ClientSize = new System.Drawing.Size(545, 475);
            FormBorderStyle = FormBorderStyle.FixedDialog;
            KeyPreview = true;
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "FrmEdicion";
            StartPosition = FormStartPosition.CenterParent;
            Text = "Edición de artículo - Privenex 2000";
            Load += FrmEdicion_Load;
            KeyDown += FrmEdicion_KeyDown;
        }
    }
}
