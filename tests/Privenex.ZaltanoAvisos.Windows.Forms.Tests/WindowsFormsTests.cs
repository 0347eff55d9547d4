/*
 * Exercises the Avisos grid and edit controls on a real, shown Form. The first test binds an
 * in-memory list and moves the current cell to an over-long row. The grid's CurrentEntityChanged
 * event hands that row to the edit control, and the test checks that the entity's validation
 * errors reach the edit control's error provider and clear once a value is corrected. The second
 * test seeds catalogues and articles into a SqlServerStandIn database and loads a
 * SqlNetTiersProvider into DataRepository. It then checks that the article column's editing
 * TextBox offers only the chosen catalogue's articles.
 */
using System.Collections.Specialized;
using System.Linq;
using System.Windows.Forms;
using Privenex.Tests;
using Privenex.ZaltanoAvisos.Data;
using Privenex.ZaltanoAvisos.Data.SqlClient;
using Privenex.ZaltanoAvisos.Entities;
using Privenex.ZaltanoAvisos.Windows.Forms;
using Xunit;

public class WindowsFormsTests
{
    // The edit control as a host sees it, with its error provider readable.
    private sealed class AvisosEdit : AvisosEditControl
    {
        /// <summary>
        /// Looks the child up by name in Controls; ErrorProvider.GetError gives the empty string
        /// when no error is set, which the last assertion relies on.
        /// </summary>
        public string ErrorOf(string field) { return uxErrorProvider.GetError(Controls[field]); }
    }

    [Fact]
    public void TooLongValuesShowTheirValidationErrors()
    {
        // Sixteen characters, one past the 15-character limit the assertions expect.
        var largo = new Avisos { Catalogo = "CAT1", Ncm = new string('1', 16) };
        var lista = new TList<Avisos> { new Avisos { Catalogo = "CAT1", Ncm = "8471.30.12" }, largo };
        using (var form = new Form { Size = new System.Drawing.Size(800, 700) })
        {
            var grid = new AvisosDataGridView { Dock = DockStyle.Fill };
            var edit = new AvisosEdit { Dock = DockStyle.Bottom };
            // The grid's selection is the edit control's only source of an entity; without this
            // handler ErrorOf would read an unbound control.
            grid.CurrentEntityChanged += (s, e) => edit.Avisos = e.Avisos;
            form.Controls.Add(grid);
            form.Controls.Add(edit);
            form.Show();
            grid.AvisosList = lista;

            // Any cell of row 1 makes largo current; column 3 is just one such cell.
            grid.DataGridView.CurrentCell = grid.DataGridView.Rows[1].Cells[3];
            Assert.Same(largo, grid.SelectedAvisos);
            // The entity's own Error text is checked before the UI pump, apart from what the edit
            // control shows.
            Assert.Contains("Ncm can not exceed 15 characters", largo.Error);
            // Pumps pending messages before the error provider is read.
            Application.DoEvents();
            Assert.Contains("Ncm can not exceed 15 characters", edit.ErrorOf("uxNcm"));

            // Six characters, one over the 5 the expected message names.
            edit.Controls["uxPaisorigen"].Text = "ARGENT";
            Application.DoEvents();
            Assert.Contains("Paisorigen can not exceed 5 characters", edit.ErrorOf("uxPaisorigen"));
            edit.Controls["uxNcm"].Text = "8471.30.12";
            Application.DoEvents();
            // A 10-character Ncm leaves the empty string, so errors clear and do not only appear.
            Assert.Equal("", edit.ErrorOf("uxNcm"));
        }
    }

    [Fact]
    public void ArticleAutocompleteOffersTheArticlesOfTheChosenCatalogue()
    {
        using (var db = SqlServerStandIn.Start())
        using (var form = new Form())
        {
            db.Execute("INSERT INTO catalogo (idcatalogo, descripcion) VALUES ('CAT1', 'Uno'), ('CAT2', 'Dos')");
            // CAT2's MON-27 must not show up for the CAT1 row.
            db.Execute("INSERT INTO catarticulos (IdCatalogo, IDARTICULO) VALUES ('CAT1', 'NB-14'), ('CAT1', 'TEL-5'), ('CAT2', 'MON-27')");
            var provider = new SqlNetTiersProvider();
            provider.Initialize("Windows.Forms", new NameValueCollection { { "ConnectionString", db.ConnectionString } });
            DataRepository.LoadProvider(provider, true);

            var grid = new AvisosDataGridView { Dock = DockStyle.Fill };
            form.Controls.Add(grid);
            form.Show();
            grid.CatalogoList = DataRepository.CatalogoProvider.GetAll();
            grid.AvisosList = new TList<Avisos> { new Avisos { Catalogo = "CAT1" } };

            grid.DataGridView.CurrentCell = grid.DataGridView.Rows[0].Cells["uxArticuloDataGridViewColumn"];
            // BeginEdit creates the editing TextBox whose autocomplete settings are inspected.
            grid.DataGridView.BeginEdit(true);
            var editor = (TextBox)grid.DataGridView.EditingControl;
            Assert.Equal(AutoCompleteSource.CustomSource, editor.AutoCompleteSource);
            // Sorted before comparing because the order of the custom source is not asserted.
            Assert.Equal(new[] { "NB-14", "TEL-5" }, editor.AutoCompleteCustomSource.Cast<string>().OrderBy(a => a));
        }
    }
}
