/*
 * Shows a modal dialog where the user picks one target column from a fixed list of label/column
 * pairs. Load binds the list. Typing in the search box jumps to the first matching label, and the
 * arrow keys move the selection while focus stays in that box. Closing leaves the chosen column
 * name in CampoSeleccionado, which is empty on cancel or when nothing is selected.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

using Privenex.CargaMasiva.Net.BO;
using Privenex.CargaMasiva.Net.DAL;
using Privenex.Util;
using Privenex.Util.Log;

namespace Privenex.CargaMasiva.Net
{
    public class frmSeleccionCampos : Form
    {
        /// <summary>
        /// Holds the column name returned to the caller. Read it after the dialog closes, because
        /// both buttons call Close without setting a distinct DialogResult.
        /// </summary>
        private string _CampoSeleccionado;
        private IContainer components;
        private ListBox lstCampos;
        private TextBox txtBuscarCampo;
        private Button cmdAceptar;
        private Button cmdCancelar;

        #region Propiedades
        public string CampoSeleccionado
        {
            get { return _CampoSeleccionado; }
            set { _CampoSeleccionado = value; }
        }

        #endregion

        #region Contructor
        public frmSeleccionCampos()
        {
            InitializeComponent();
        }

        #endregion

        #region Eventos
        /// <summary>
        /// The first entry uses "&lt;ninguno&gt;" for both label and column, so choosing it returns
        /// that literal text rather than an empty string.
        /// </summary>
        private void frmSeleccionCampos_Load(object sender, EventArgs e)
        {
            ArrayList Campos = new ArrayList();

            Campos.Add(new CampoSeleccionado("<ninguno>", "<ninguno>"));
            Campos.Add(new CampoSeleccionado("Código Artículo", "IdArticulo"));
            Campos.Add(new CampoSeleccionado("Código Artículo Anexo", "IdArticulo_Anexo"));

            Campos.Add(new CampoSeleccionado("Descripción", "Descripcion"));
            Campos.Add(new CampoSeleccionado("Descripción DJAI / Maria", "Descripcion_Maria"));
            Campos.Add(new CampoSeleccionado("Descripción Anexo", "Anexo_Descripcion"));
            Campos.Add(new CampoSeleccionado("Estado Mercadería", "EstadoMercaderia"));

            Campos.Add(new CampoSeleccionado("NCM", "NCM"));
            Campos.Add(new CampoSeleccionado("MARCA", "MARCA"));
            Campos.Add(new CampoSeleccionado("Modelo", "Modelo"));
            Campos.Add(new CampoSeleccionado("Cantidad", "Cantidad"));
            Campos.Add(new CampoSeleccionado("Fob Total", "FobTotal"));
            Campos.Add(new CampoSeleccionado("Kilo Unitario", "Kilo_Unitario"));
            Campos.Add(new CampoSeleccionado("País Origen", "Pais_Origen"));

            Campos.Add(new CampoSeleccionado("Unidad (Código)", "unidad_codigo"));
            Campos.Add(new CampoSeleccionado("Sufijos", "sufijos"));
            Campos.Add(new CampoSeleccionado("Sufijos Parcial", "sufijosparcial"));
            Campos.Add(new CampoSeleccionado("Observación 1", "observacion1"));
            Campos.Add(new CampoSeleccionado("Observación 2", "observacion2"));
            Campos.Add(new CampoSeleccionado("Observación 3", "observacion3"));
            Campos.Add(new CampoSeleccionado("Observación 4", "observacion4"));
            Campos.Add(new CampoSeleccionado("Observación 5", "observacion5"));
            Campos.Add(new CampoSeleccionado("Observación 6", "observacion6"));
            Campos.Add(new CampoSeleccionado("Observación 7", "observacion7"));
            Campos.Add(new CampoSeleccionado("Observación 8", "observacion8"));
            Campos.Add(new CampoSeleccionado("Observación 9", "observacion9"));

            Campos.Add(new CampoSeleccionado("DJCP", "CODIGOEAN"));

            lstCampos.DisplayMember = "Nombre";
            lstCampos.ValueMember = "Campo";

            lstCampos.DataSource = Campos;
        }

        /// <summary>
        /// FindString does a case-insensitive prefix match on the display text from the top of the
        /// list. For example, typing "obs" selects "Observación 1".
        /// </summary>
        private void txtBuscarCampo_TextChanged(object sender, EventArgs e)
        {
            // Seleccionamos el campo
            int i = lstCampos.FindString(txtBuscarCampo.Text);

            if (i != ListBox.NoMatches)
                lstCampos.SetSelected(i, true);
        }

        /// <summary>
        /// The bounds checks keep SelectedIndex within 0..Count-1. Down on the last item does
        /// nothing, Up at index 0 or with no selection (-1) does nothing, and Down with no
        /// selection moves to 0.
        /// </summary>
        private void txtBuscarKeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Down && lstCampos.Items.Count > 0)
            {
                if (lstCampos.SelectedIndex < lstCampos.Items.Count - 1)
                    lstCampos.SelectedIndex += 1;
            }

            if (e.KeyCode == Keys.Up && lstCampos.Items.Count > 0)
            {
                if (lstCampos.SelectedIndex > 0)
                    lstCampos.SelectedIndex -= 1;
            }
        }

        /// <summary>
        /// The result is reset first, so with no selected item the caller gets "" instead of a
        /// stale value from an earlier use of the form.
        /// </summary>
        private void cmdAceptar_Click(object sender, EventArgs e)
        {
            _CampoSeleccionado = "";

            if(lstCampos.SelectedIndex > -1)
            {
                CampoSeleccionado c = (CampoSeleccionado)lstCampos.SelectedItem;
                _CampoSeleccionado = c.Campo;
            }
            
            Close();
        }

        /// <summary>
        /// This runs both for the button and for Escape, because the button is the form's
        /// CancelButton.
        /// </summary>
        private void cmdCancelar_Click(object sender, EventArgs e)
        {
            _CampoSeleccionado = "";
            Close();
        }

        #endregion

        #region Implementacion
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// The search box has TabIndex 0 so it receives focus first. AcceptButton makes Enter run
        /// cmdAceptar_Click.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmSeleccionCampos));
            this.lstCampos = new System.Windows.Forms.ListBox();
            this.txtBuscarCampo = new System.Windows.Forms.TextBox();
            this.cmdAceptar = new System.Windows.Forms.Button();
            this.cmdCancelar = new System.Windows.Forms.Button();
            this.SuspendLayout();
            // 
            // lstCampos
            // 
            this.lstCampos.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(244)))), ((int)(((byte)(244)))), ((int)(((byte)(223)))));
            this.lstCampos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.lstCampos.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lstCampos.FormattingEnabled = true;
            this.lstCampos.Location = new System.Drawing.Point(12, 43);
            this.lstCampos.Name = "lstCampos";
            this.lstCampos.Size = new System.Drawing.Size(371, 249);
            this.lstCampos.TabIndex = 1;
            // 
            // txtBuscarCampo
            // 
            this.txtBuscarCampo.AcceptsReturn = true;
            this.txtBuscarCampo.BackColor = System.Drawing.Color.Gray;
            this.txtBuscarCampo.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.txtBuscarCampo.ForeColor = System.Drawing.SystemColors.Info;
            this.txtBuscarCampo.Location = new System.Drawing.Point(12, 9);
            this.txtBuscarCampo.Name = "txtBuscarCampo";
            this.txtBuscarCampo.Size = new System.Drawing.Size(371, 20);
            this.txtBuscarCampo.TabIndex = 0;
            this.txtBuscarCampo.TextChanged += new System.EventHandler(this.txtBuscarCampo_TextChanged);
            this.txtBuscarCampo.KeyDown += new System.Windows.Forms.KeyEventHandler(this.txtBuscarKeyDown);
            // 
            // cmdAceptar
            // 
            this.cmdAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Popup;
            this.cmdAceptar.Location = new System.Drawing.Point(192, 305);
            this.cmdAceptar.Name = "cmdAceptar";
            this.cmdAceptar.Size = new System.Drawing.Size(86, 23);
            this.cmdAceptar.TabIndex = 3;
            this.cmdAceptar.Text = "Seleccionar";
            this.cmdAceptar.UseVisualStyleBackColor = true;
            this.cmdAceptar.Click += new System.EventHandler(this.cmdAceptar_Click);
            // 
            // cmdCancelar
            // 
            this.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.cmdCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Popup;
            this.cmdCancelar.Location = new System.Drawing.Point(297, 305);
            this.cmdCancelar.Name = "cmdCancelar";
            this.cmdCancelar.Size = new System.Drawing.Size(86, 23);
            this.cmdCancelar.TabIndex = 4;
            this.cmdCancelar.Text = "Cancelar";
            this.cmdCancelar.UseVisualStyleBackColor = true;
            this.cmdCancelar.Click += new System.EventHandler(this.cmdCancelar_Click);
            // 
            // frmSeleccionCampos
            // 
            this.AcceptButton = this.cmdAceptar;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange;
            this.CancelButton = this.cmdCancelar;
            this.ClientSize = new System.Drawing.Size(397, 342);
            this.Controls.Add(this.cmdCancelar);
            this.Controls.Add(this.cmdAceptar);
            this.Controls.Add(this.txtBuscarCampo);
            this.Controls.Add(this.lstCampos);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "frmSeleccionCampos";
            this.ShowIcon = false;
            this.ShowInTaskbar = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Seleccionar Campos";
            this.Load += new System.EventHandler(this.frmSeleccionCampos_Load);
            this.ResumeLayout(false);
            this.PerformLayout();

        }


        #endregion

       

    }

    /// <summary>
    /// Pairs a user-facing label with the column name it maps to. The list holds these objects, and
    /// cmdAceptar_Click casts the selected item back to this type.
    /// </summary>
    public class CampoSeleccionado
    {
        public string Nombre;
        public string Campo;

        public CampoSeleccionado(string nombre, string campo)
        {
            Nombre = nombre;
            Campo = campo;
        }

        /// <summary>
        /// Returning the label makes the list box show, and FindString match, Nombre rather than
        /// the type name.
        /// </summary>
        public override string ToString()
        {
            return Nombre;
        }

    }
}
