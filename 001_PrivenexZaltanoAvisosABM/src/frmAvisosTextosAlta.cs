/*
 * A window with a multiline text box and an Insertar button that saves the typed text as a new
 * AvisosTextos record. Clicking the button builds the entity from the text box, then calls
 * CreateTransaction, which configures and registers a SQL provider on the shared DataRepository
 * before the insert goes through that repository.
 */
namespace Privenex.ZaltanoAvisos.ABM
{
    using System;
    using System.ComponentModel;
    using System.Data;
    using System.Drawing;
    using System.Windows.Forms;
    using System.Collections.Specialized;
    using System.Configuration.Provider;
    using Privenex.ZaltanoAvisos.Data;
    using Privenex.ZaltanoAvisos.Data.Bases;
    using Privenex.ZaltanoAvisos.Data.SqlClient;
    using Privenex.ZaltanoAvisos.Entities;

    public class frmAvisosTextosAlta : Form
    {
        private IContainer components = null;
        private Button btnInsertar;
        private Label lblTextoCompletoDeAvisoOAlerta;
        private TextBox textBoxAvisoTexto;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (this.components != null))
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.btnInsertar = new System.Windows.Forms.Button();
            this.lblTextoCompletoDeAvisoOAlerta = new System.Windows.Forms.Label();
            this.textBoxAvisoTexto = new System.Windows.Forms.TextBox();
            base.SuspendLayout();
            this.btnInsertar.Location = new System.Drawing.Point(0x39, 0xa9);
            this.btnInsertar.Name = "btnInsertar";
            this.btnInsertar.Size = new System.Drawing.Size(0x9d, 0x2e);
            this.btnInsertar.TabIndex = 0;
            this.btnInsertar.Text = "Insertar";
            this.btnInsertar.UseVisualStyleBackColor = true;
            this.btnInsertar.Click += new System.EventHandler(this.btnInsertar_Click);
            this.lblTextoCompletoDeAvisoOAlerta.AutoSize = true;
            this.lblTextoCompletoDeAvisoOAlerta.Location = new System.Drawing.Point(0x15, 0x23);
            this.lblTextoCompletoDeAvisoOAlerta.Name = "lblTextoCompletoDeAvisoOAlerta";
            this.lblTextoCompletoDeAvisoOAlerta.Size = new System.Drawing.Size(0xa1, 13);
            this.lblTextoCompletoDeAvisoOAlerta.TabIndex = 1;
            this.lblTextoCompletoDeAvisoOAlerta.Text = "Texto completo de aviso o alerta";
            this.textBoxAvisoTexto.Location = new System.Drawing.Point(0x12, 0x41);
            this.textBoxAvisoTexto.Multiline = true;
            this.textBoxAvisoTexto.Name = "textBoxAvisoTexto";
            this.textBoxAvisoTexto.Size = new System.Drawing.Size(0xf5, 0x5b);
            this.textBoxAvisoTexto.TabIndex = 2;
            base.AutoScaleDimensions = new System.Drawing.SizeF(6f, 13f);
            base.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            base.ClientSize = new System.Drawing.Size(0x124, 0x111);
            base.Controls.Add(this.textBoxAvisoTexto);
            base.Controls.Add(this.lblTextoCompletoDeAvisoOAlerta);
            base.Controls.Add(this.btnInsertar);
            base.Name = "FormAvisosTextosAlta";
            this.Text = "FormAvisosTextosAlta";
            base.ResumeLayout(false);
            base.PerformLayout();
        }

        public frmAvisosTextosAlta()
        {
            this.InitializeComponent();
        }

        /// <summary>
        /// Re-creates and registers the global DataRepository provider on every call, with
        /// Program.CSGLOBAL as the connection string. It returns a manager with a ReadCommitted
        /// transaction already begun, or null when the provider reports no transaction support.
        /// </summary>
        protected static TransactionManager CreateTransaction()
        {
            TransactionManager manager = null;
            NetTiersProvider provider = new SqlNetTiersProvider();
            NameValueCollection nvc = new NameValueCollection();
            nvc.Add("UseStoredProcedure", "false");
            nvc.Add("EnableEntityTracking", "true");
            nvc.Add("EntityCreationalFactoryType", "Northwind.Entities.EntityFactory");
            nvc.Add("EnableMethodAuthorization", "false");
            nvc.Add("ConnectionString", Program.CSGLOBAL);
            nvc.Add("ConnectionStringName", "MyDynamicConnectionString");
            nvc.Add("ProviderInvariantName", "System.Data.SqlClient");
            provider.Initialize("DynamicSqlNetTiersProvider", nvc);
            DataRepository.LoadProvider(provider, true);
            DataRepository.setProvider(provider);
            if (DataRepository.Provider.IsTransactionSupported)
            {
                manager = DataRepository.Provider.CreateTransaction();
                manager.BeginTransaction(IsolationLevel.ReadCommitted);
            }
            return manager;
        }

        private void btnInsertar_Click(object sender, EventArgs e)
        {
            // The text is not validated, so whatever the text box holds is passed to the insert.
            AvisosTextos entity = new AvisosTextos();
            entity.Texto = this.textBoxAvisoTexto.Text;
            // The using block disposes the returned manager after the insert runs. When the
            // manager is null, using skips the dispose.
            using (CreateTransaction())
            {
                DataRepository.AvisosTextosProvider.Insert(entity);
            }
        }
    }
}
