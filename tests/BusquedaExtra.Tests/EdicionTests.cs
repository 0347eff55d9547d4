/*
 * Tests of article editing and of its attachment, extra-code and extra-description dialogs. Each
 * starts from one article, A-100 in catalog C1, and passes AlMostrarse a form name and a callback
 * that fills that form's controls and presses its buttons. Each callback is registered before the
 * click or key that opens its form, and callbacks nest in the order the forms open. Results are
 * checked in the grid and in the tables through db.Scalar. Reflection raises protected WinForms
 * handlers (a right click on a grid cell, a key press) where no public method does, and
 * GuardarComo answers a save dialog by polling with a timer.
 */
using System;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Xunit;
using static BusquedaExtra.Tests.Programa;

namespace BusquedaExtra.Tests
{
    public class EdicionTests
    {
        /// <summary>
        /// The caller owns the returned database and disposes of it with using.
        /// </summary>
        private static Privenex.Tests.SqlServerStandIn ConArticulo()
        {
            var db = Base();
            db.Execute("INSERT INTO catarticulos (IdCatalogo, IDARTICULO, ncm, descripcion) VALUES ('C1', 'A-100', '8471.30.12', 'Notebook')");
            return db;
        }

        [Fact]
        public void F6EditaElArticuloYLaGrillaMuestraElCambio()
        {
            using (var db = ConArticulo())
            {
                string mostrado = null, descripcion = null;
                Correr((f, v) =>
                {
                    // Registered before F6 is sent, so it is in place when FrmEdicion opens; it
                    // records the NCM shown, changes the description and saves.
                    AlMostrarse("FrmEdicion", e =>
                    {
                        mostrado = Ctl(e, "txtNcm").Text;
                        Ctl(e, "txtDescripcion").Text = "Notebook 15";
                        Clic(Ctl(e, "btnGuardar"));
                    });
                    v.FocusedRowHandle = 0;
                    Tecla(f, Keys.F6);
                    // Read after F6 returns, so the grid row is expected to show the saved
                    // description without a new search; the table itself is checked as well.
                    descripcion = (string)Celda(v, 0, "descripcion");
                    f.Close();
                }, "catalogos", "C1");

                Assert.Equal("8471.30.12", mostrado);
                Assert.Equal("Notebook 15", descripcion);
                Assert.Equal("Notebook 15", db.Scalar("SELECT descripcion FROM catarticulos WHERE IDARTICULO = 'A-100'"));
            }
        }

        [Fact]
        public void AgregarArticuloLoSumaAlCatalogoYALaGrilla()
        {
            using (var db = ConArticulo())
            {
                int filas = 0;
                Correr((f, v) =>
                {
                    AlMostrarse("frmAltaArticulo", a =>
                    {
                        Ctl(a, "txtIdArticulo").Text = "B-200";
                        Ctl(a, "txtDescripcion").Text = "Monitor";
                        Clic(Ctl(a, "btnAceptar"));
                    });
                    // Adding B-200 through the alta dialog is expected to take the grid from 1 row
                    // to 2.
                    Clic(Ctl(f, "btnAgregarArticulo"));
                    filas = v.RowCount;
                    f.Close();
                }, "catalogos", "C1");

                Assert.Equal(2, filas);
                Assert.Equal("Monitor", db.Scalar("SELECT descripcion FROM catarticulos WHERE IdCatalogo = 'C1' AND IDARTICULO = 'B-200'"));
            }
        }

        [Fact]
        public void AdjuntoAgregadoSeExportaIgualSeRenombraYSeBorra()
        {
            using (var db = ConArticulo())
            {
                // copia gets a .pdf suffix, which GuardarComo uses to find the file name box; the
                // suffixed name is not the file GetTempFileName created.
                string origen = Path.GetTempFileName(), copia = Path.GetTempFileName() + ".pdf";
                // 5000 bytes, each (i*7) mod 256 (byte 40 is 280 mod 256 = 24), so comparing the
                // export checks both content and length.
                byte[] datos = Enumerable.Range(0, 5000).Select(i => (byte)(i * 7)).ToArray();
                File.WriteAllBytes(origen, datos);
                string renombrado = null;
                Editar(e =>
                {
                    AlMostrarse("frmListAdjuntosCatarticulos", l =>
                    {
                        // Add: the file as the file picker leaves it.
                        AlMostrarse("frmAdjuntosCatarticulos", a =>
                        {
                            Ctl(a, "txtArchivoBinario").Text = origen;
                            Ctl(a, "txtArchivoNombre").Text = "plano.pdf";
                            Boton(a, "strBtnInsert");
                        });
                        // Once the insert is done, row 0 of the grid holds the new attachment; it
                        // is selected again before each Open so that the action applies to it.
                        Boton(l, "strBtnInsert");
                        var grilla = (DataGridView)Ctl(l, "dgv");
                        grilla.CurrentCell = grilla.Rows[0].Cells[0];
                        // Export it back through the save dialog.
                        AlMostrarse("frmAdjuntosCatarticulos", a =>
                        {
                            // The timer starts before the export click, so it is already polling
                            // when the save dialog appears.
                            GuardarComo(copia);
                            Clic(Ctl(a, "btnExportarArchivo"));
                        });
                        Boton(l, "strBtnOpen");
                        grilla = (DataGridView)Ctl(l, "dgv");
                        grilla.CurrentCell = grilla.Rows[0].Cells[0];
                        // Rename.
                        AlMostrarse("frmAdjuntosCatarticulos", a => { Ctl(a, "txtArchivoNombre").Text = "plano-v2.pdf"; Boton(a, "strBtnUpdate"); });
                        Boton(l, "strBtnOpen");
                        // Read from the table after the update and before the delete, so the
                        // rename is checked in the database and not only in the form.
                        renombrado = (string)db.Scalar("SELECT ArchivoNombre FROM AdjuntosCatarticulos");
                        grilla = (DataGridView)Ctl(l, "dgv");
                        grilla.CurrentCell = grilla.Rows[0].Cells[0];
                        // Delete.
                        AlMostrarse("frmAdjuntosCatarticulos", a => Boton(a, "strBtnDelete"));
                        Boton(l, "strBtnDelete");
                        l.Close();
                    });
                    Clic(Ctl(e, "btnAdjuntos"));
                });

                Assert.Equal(datos, File.ReadAllBytes(copia));
                Assert.Equal("plano-v2.pdf", renombrado);
                Assert.Equal(0, Convert.ToInt32(db.Scalar("SELECT COUNT(*) FROM AdjuntosCatarticulos")));
            }
        }

        [Fact]
        public void ElAdjuntoElegidoConClicDerechoEsElQueSeBorra()
        {
            using (var db = ConArticulo())
            {
                foreach (string nombre in new[] { "uno.pdf", "dos.pdf" })
                    db.Execute("INSERT INTO AdjuntosCatarticulos (IdCatalogo, IDARTICULO, ArchivoNombre) VALUES ('C1', 'A-100', '" + nombre + "')");
                Editar(e =>
                {
                    AlMostrarse("frmListAdjuntosCatarticulos", l =>
                    {
                        var grilla = (DataGridView)Ctl(l, "dgv");
                        grilla.CurrentCell = grilla.Rows[0].Cells[0];
                        // OnCellMouseClick is protected, so reflection raises it: a right click on
                        // column 0, row 1, while the current cell stays on row 0. Because
                        // 'uno.pdf' is expected to remain, the row picked by the right click is
                        // the one deleted.
                        typeof(DataGridView).GetMethod("OnCellMouseClick", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(grilla,
                            new object[] { new DataGridViewCellMouseEventArgs(0, 1, 0, 0, new MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0)) });
                        AlMostrarse("frmAdjuntosCatarticulos", a => Boton(a, "strBtnDelete"));
                        Boton(l, "strBtnDelete");
                        l.Close();
                    });
                    Clic(Ctl(e, "btnAdjuntos"));
                });

                Assert.Equal("uno.pdf", db.Scalar("SELECT ArchivoNombre FROM AdjuntosCatarticulos"));
            }
        }

        /// <summary>Answers the next save dialog with the path.</summary>
        private static void GuardarComo(string ruta)
        {
            // A WinForms timer ticks on the UI thread every 100 ms, so it keeps checking while the
            // dialog's message loop runs, and it stops at the first tick that finds the dialog.
            var reloj = new Timer { Interval = 100 };
            reloj.Tick += (s, ev) =>
            {
                // Until a visible form of type DialogForm exists, each tick returns early.
                Form d = Application.OpenForms.Cast<Form>().FirstOrDefault(x => x.Visible && x.GetType().Name == "DialogForm");
                if (d == null) return;
                reloj.Stop();
                // The file name box is the ComboBox whose text already ends in .pdf; First throws
                // if none does.
                ComboBox nombre = Todos(d).OfType<ComboBox>().First(c => c.Text.EndsWith(".pdf"));
                nombre.Text = ruta;
                // Matching either 'Save' or 'Guardar' lets the dialog's button be in English or in
                // Spanish.
                Todos(d).OfType<Button>().First(b => b.Text.Contains("Save") || b.Text.Contains("Guardar")).PerformClick();
            };
            reloj.Start();
        }

        /// <summary>
        /// Depth first: each child, then all its descendants, before the next child; the result
        /// holds every nested control but not c itself.
        /// </summary>
        private static System.Collections.Generic.IEnumerable<Control> Todos(Control c) => c.Controls.Cast<Control>().SelectMany(x => new[] { x }.Concat(Todos(x)));

        [Fact]
        public void CodigoAnexoSeAgregaRechazaDuplicadoYSeQuita()
        {
            using (var db = ConArticulo())
            {
                bool avisoDuplicado = false;
                Editar(e =>
                {
                    foreach (int vez in new[] { 1, 2 })
                    {
                        AlMostrarse("frmIdArticulo_Anexo", d =>
                        {
                            // Only the second insert of ALT-1 is a duplicate; on that pass the
                            // handler records whether the next form shown is a message box and
                            // closes it.
                            if (vez == 2) AlMostrarse("", m => { avisoDuplicado = m.GetType().Name.Contains("MessageBox"); m.Close(); });
                            Ctl(d, "txtIdArticulo_Anexo").Text = "ALT-1";
                            Boton(d, "strBtnInsert");
                        });
                        Clic(Ctl(e, "btnAgregarCodigo"));
                    }
                    // One item after two inserts of the same code shows that the duplicate was
                    // refused.
                    Assert.Equal(1, ((ListBox)Ctl(e, "lstCodigos")).Items.Count);
                    // Supr while editing the code, then Esc: nothing is deleted.
                    AlMostrarse("frmIdArticulo_Anexo", d =>
                    {
                        // OnKeyDown is protected, so reflection sends Delete and then Escape to
                        // the dialog; the count of 1 checked after the click shows that nothing
                        // was deleted.
                        foreach (Keys tecla in new[] { Keys.Delete, Keys.Escape })
                            typeof(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(d, new object[] { new KeyEventArgs(tecla) });
                    });
                    Clic(Ctl(e, "btnModificarCodigo"));
                    Assert.Equal(1, Convert.ToInt32(db.Scalar("SELECT COUNT(*) FROM IdArticulo_Anexo")));
                    AlMostrarse("frmIdArticulo_Anexo", d => Boton(d, "strBtnDelete"));
                    Clic(Ctl(e, "btnQuitarCodigo"));
                });

                Assert.True(avisoDuplicado);
                Assert.Equal(0, Convert.ToInt32(db.Scalar("SELECT COUNT(*) FROM IdArticulo_Anexo")));
            }
        }

        [Fact]
        public void DescripcionAnexaSeAgregaConSuIdYSeQuita()
        {
            using (var db = ConArticulo())
            {
                int idNuevo = 0;
                Editar(e =>
                {
                    AlMostrarse("frmDesripcion_Anexo", d => { Ctl(d, "txtDescripcion_Anexo").Text = "Uso industrial"; Boton(d, "strBtnInsert"); });
                    Clic(Ctl(e, "btnAgregarDescripcion"));
                    var lista = (ListBox)Ctl(e, "lstDescripciones");
                    // The list item carries the IdDescripcion the database gave the new row, which
                    // is expected to be above 0.
                    idNuevo = ((Privenex.CargaMasiva.Net.DAL.Entities.Desripcion_Anexo)lista.Items[0]).IdDescripcion;
                    AlMostrarse("frmDesripcion_Anexo", d => Boton(d, "strBtnDelete"));
                    Clic(Ctl(e, "btnQuitarDescripcion"));
                });

                Assert.True(idNuevo > 0);
                Assert.Equal(0, Convert.ToInt32(db.Scalar("SELECT COUNT(*) FROM Desripcion_Anexo")));
            }
        }
    }
}
