using System;
using System.Windows.Forms;

namespace TemporalesWeb
{
    /// <summary>Asks for the API user and password; a good login stores them in TablaSistema through Biblioteca.</summary>
    public partial class FormConexionAPI : Form
    {
        public static bool Cancelar;
        private readonly Biblioteca._Usuario usuario;

        public FormConexionAPI(Biblioteca._Usuario usuario)
        {
            InitializeComponent();
            this.usuario = usuario;
            txtUsuario.Text = usuario.Usuario;
        }

        private void btnAceptar_Click(object sender, EventArgs e)
        {
            if (string.IsNullOrEmpty(Biblioteca.ConexionAPI.GetToken(txtUsuario.Text, txtPassword.Text).Result))
            {
                MessageBox.Show(this, "Usuario o contraseña incorrectos", Text, MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return;
            }
            usuario.Usuario = txtUsuario.Text;
            usuario.Password = txtPassword.Text;
            Biblioteca.TablaSistema.ActualizarLista();
            DialogResult = DialogResult.OK;
            Close();
        }

        private void btnCancelar_Click(object sender, EventArgs e)
        {
            Close();
        }

        // Closed without a good login (Cancelar or the window's close box): the program stops asking.
        protected override void OnFormClosed(FormClosedEventArgs e)
        {
            Cancelar |= DialogResult != DialogResult.OK;
            base.OnFormClosed(e);
        }
    }
}
