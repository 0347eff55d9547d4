/*
 * Exports one catalog through frmMain to an .xlsx file and reads the file back with
 * ExcelDataReader. The database gets two catalogs: three articles in C1 and one in C2 that must
 * not be exported. A UI timer answers the save dialog that opens during the export. The test pumps
 * messages until cmdExportar is enabled again or 30 seconds pass.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using ExcelDataReader;
using Privenex.ExportarCatalogo.Net;
using Privenex.Tests;
using Xunit;

/// <summary>Drives frmMain (the licence check of Program.Main refuses here) against the SQL Server stand-in.</summary>
public class ExportarCatalogoTests
{
    /// <summary>
    /// Raises the protected OnClick through reflection, which fires Click on any control, not only
    /// buttons.
    /// </summary>
    private static void Clic(Control c) =>
        typeof(Control).GetMethod("OnClick", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(c, new object[] { EventArgs.Empty });

    [Fact]
    public void ExportarEscribeLosArticulosDelCatalogoConLosCamposDeLaCargaMasiva()
    {
        string archivo = Path.Combine(Path.GetTempPath(), "export-" + Guid.NewGuid().ToString("N") + ".xlsx");
        using (var db = SqlServerStandIn.Start())
        {
            db.WriteDataAccessConfig("CATALOGOS");
            db.Execute("INSERT INTO catalogo (idcatalogo, descripcion) VALUES ('C1', 'Uno')");
            db.Execute("INSERT INTO catalogo (idcatalogo, descripcion) VALUES ('C2', 'Dos')");
            db.Execute("INSERT INTO catarticulos (IdCatalogo, IDARTICULO, descripcion, ncm) VALUES ('C2', 'X-1', 'Otro catalogo', NULL)");
            foreach (var (id, desc) in new[] { ("A-1", "Notebook"), ("A-2", "Monitor"), ("A-3", "Teclado") })
                db.Execute($"INSERT INTO catarticulos (IdCatalogo, IDARTICULO, descripcion, ncm) VALUES ('C1', '{id}', '{desc}', '8471.30.12')");

            var form = new frmMain();
            form.Show();
            ((ComboBox)form.Controls["cboCatalogo"]).SelectedValue = "C1";
            // The worker thread asks for the file through MostrarDialogThreadUI: answer the save dialog.
            var reloj = new Timer { Interval = 100 };
            reloj.Tick += (s, e) =>
            {
                var dlg = Application.OpenForms.Cast<Form>().FirstOrDefault(f => f != form && f.Visible);
                if (dlg == null) return;
                reloj.Stop();
                // The file name box is the editable combo of exactly type ComboBox; combos of
                // derived types in the dialog are passed over.
                dlg.Controls.OfType<ComboBox>().First(c => c.GetType() == typeof(ComboBox) && c.DropDownStyle == ComboBoxStyle.DropDown).Text = archivo;
                Clic(dlg.Controls.OfType<Button>().First(b => b.Text == "Save"));
            };
            reloj.Start();
            Clic(form.Controls["cmdExportar"]);
            // DoEvents keeps the message loop running during the export, and with it the timer and
            // the dialog.
            for (var hasta = DateTime.Now.AddSeconds(30); !form.Controls["cmdExportar"].Enabled && DateTime.Now < hasta;)
                Application.DoEvents();
            string estado = form.Controls["lblEstado"].Text;
            form.Close();

            Assert.StartsWith("Exportados 3 ", estado);
            var filas = new List<string>();
            using (var stream = File.OpenRead(archivo))
            using (var lector = ExcelReaderFactory.CreateOpenXmlReader(stream))
                while (lector.Read())
                    filas.Add(lector.GetValue(0) + "|" + lector.GetValue(2) + "|" + lector.GetValue(5));
            // The file is removed before the row comparison, so a mismatch still leaves no file
            // behind.
            File.Delete(archivo);
            Assert.Equal(new[] { "IdArticulo|Descripcion|NCM", "A-1|Notebook|8471.30.12", "A-2|Monitor|8471.30.12", "A-3|Teclado|8471.30.12" }, filas);
        }
    }
}
