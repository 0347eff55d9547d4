using System;
using System.Windows.Forms;
using Privenex.CargaMasiva.Net.DAL.DA;
using Privenex.CargaMasiva.Net.DAL.Entities;

namespace Privenex.CargaMasiva.Net.BO
{
    /// <summary>
    /// Asks which country of PAIS a country text of the sheet stands for. PaisExterno brings the text in and
    /// the chosen country id out; "" when the user cancels.
    /// </summary>
    public class frmgetPais : Form
    {
        private Label lblPais;
        private ListBox lstPaises;
        private Button cmdAceptar;
        private Button cmdCancelar;

        public string PaisExterno { get; set; }

        public frmgetPais()
        {
            InitializeComponent();
        }

        private void frmgetPais_Load(object sender, EventArgs e)
        {
            lblPais.Text = "País en la planilla: " + PaisExterno;
            lstPaises.DisplayMember = "descripcion";
            lstPaises.ValueMember = "id";
            lstPaises.DataSource = new PAISDA { Entidad = "SYSTABLAS" }.selectAll();
        }

        private void cmdAceptar_Click(object sender, EventArgs e)
        {
            if (lstPaises.SelectedItem == null)
                return;
            PaisExterno = ((PAIS)lstPaises.SelectedItem).id;
            DialogResult = DialogResult.OK;
        }

        private void frmgetPais_FormClosing(object sender, FormClosingEventArgs e)
        {
            if (DialogResult != DialogResult.OK)
                PaisExterno = "";
        }

        private void InitializeComponent()
        {
            this.lblPais = new System.Windows.Forms.Label();
            this.lstPaises = new System.Windows.Forms.ListBox();
            this.cmdAceptar = new System.Windows.Forms.Button();
            this.cmdCancelar = new System.Windows.Forms.Button();
            this.SuspendLayout();
            this.lblPais.Location = new System.Drawing.Point(12, 9);
            this.lblPais.Name = "lblPais";
            this.lblPais.Size = new System.Drawing.Size(371, 20);
            this.lstPaises.Location = new System.Drawing.Point(12, 32);
            this.lstPaises.Name = "lstPaises";
            this.lstPaises.Size = new System.Drawing.Size(371, 238);
            this.lstPaises.DoubleClick += new System.EventHandler(this.cmdAceptar_Click);
            this.cmdAceptar.Location = new System.Drawing.Point(192, 280);
            this.cmdAceptar.Name = "cmdAceptar";
            this.cmdAceptar.Size = new System.Drawing.Size(86, 23);
            this.cmdAceptar.Text = "Aceptar";
            this.cmdAceptar.Click += new System.EventHandler(this.cmdAceptar_Click);
            this.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.cmdCancelar.Location = new System.Drawing.Point(297, 280);
            this.cmdCancelar.Name = "cmdCancelar";
            this.cmdCancelar.Size = new System.Drawing.Size(86, 23);
            this.cmdCancelar.Text = "Cancelar";
            this.AcceptButton = this.cmdAceptar;
            this.CancelButton = this.cmdCancelar;
            this.ClientSize = new System.Drawing.Size(397, 315);
            this.Controls.Add(this.lblPais);
            this.Controls.Add(this.lstPaises);
            this.Controls.Add(this.cmdAceptar);
            this.Controls.Add(this.cmdCancelar);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "frmgetPais";
            this.ShowInTaskbar = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Seleccionar País";
            this.Load += new System.EventHandler(this.frmgetPais_Load);
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.frmgetPais_FormClosing);
            this.ResumeLayout(false);
        }
    }
}
