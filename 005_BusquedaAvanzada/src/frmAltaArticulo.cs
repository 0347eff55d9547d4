using System;
using System.Windows.Forms;

namespace Busqueda_Avanzada
{
    /// <summary>Adds an article (id, NCM, description) to the catalogue ("Agregar artículo" in the catalogos lookup).</summary>
    public class frmAltaArticulo : Form
    {
        private readonly string _idCatalogo;
        private TextBox txtIdArticulo, txtNcm, txtDescripcion;

        public frmAltaArticulo(string idCatalogo)
        {
            _idCatalogo = idCatalogo;
            InitializeComponent();
        }

        private void btnAceptar_Click(object sender, EventArgs e)
        {
            if (txtIdArticulo.Text.Trim() == "")
            {
                MessageBox.Show("Ingrese el código del artículo.", "Alta de artículo", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return;
            }
            catarticulos articulo = new catarticulos();
            articulo.IdCatalogo = _idCatalogo;
            articulo.IDARTICULO = txtIdArticulo.Text.Trim();
            articulo.ncm = txtNcm.Text.Trim();
            articulo.descripcion = txtDescripcion.Text;
            articulo.usuario = Environment.UserName;
            if (SqlFactoryDA.getcatarticulosDA().insert(articulo) < 0)
            {
                MessageBox.Show("No se pudo agregar el artículo (¿ya existe en el catálogo?).", "Alta de artículo", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }
            DialogResult = DialogResult.OK;
            Close();
        }

        private TextBox campo(string nombre, string etiqueta, int y, int alto)
        {
            Controls.Add(new Label { Text = etiqueta, Location = new System.Drawing.Point(12, y + 3), AutoSize = true });
            TextBox t = new TextBox { Name = nombre, Location = new System.Drawing.Point(100, y), Size = new System.Drawing.Size(300, alto), Multiline = alto > 20 };
            Controls.Add(t);
            return t;
        }

        private void InitializeComponent()
        {
            Controls.Add(new Label { Text = "Catálogo: " + _idCatalogo, Location = new System.Drawing.Point(12, 12), AutoSize = true });
            txtIdArticulo = campo("txtIdArticulo", "Artículo:", 36, 20);
            txtNcm = campo("txtNcm", "NCM:", 62, 20);
            txtDescripcion = campo("txtDescripcion", "Descripción:", 88, 60);
            Button btnAceptar = new Button { Name = "btnAceptar", Text = "Aceptar", Location = new System.Drawing.Point(244, 160), Size = new System.Drawing.Size(75, 23) };
            btnAceptar.Click += btnAceptar_Click;
            Button btnCancelar = new Button { Name = "btnCancelar", Text = "Cancelar", DialogResult = DialogResult.Cancel, Location = new System.Drawing.Point(325, 160), Size = new System.Drawing.Size(75, 23) };
            Controls.Add(btnAceptar);
            Controls.Add(btnCancelar);
            AcceptButton = btnAceptar;
            CancelButton = btnCancelar;
            ClientSize = new System.Drawing.Size(415, 195);
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "frmAltaArticulo";
            StartPosition = FormStartPosition.CenterParent;
            Text = "Alta de artículo - Privenex 2000";
        }
    }
}
