using System;
using System.Data;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using MiniExcelLibs;
using Privenex.CargaMasiva.Net;
using Privenex.CargaMasiva.Net.BO;
using Privenex.CargaMasiva.Net.DAL.Entities;
using Privenex.Tests;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

/// <summary>Drives frmMain (the licence check of Program.Main refuses here) against the SQL Server stand-in.</summary>
public class CargaMasivaTests : IDisposable
{
    private readonly SqlServerStandIn db = SqlServerStandIn.Start();
    private readonly frmMain form;
    /// <summary>
    /// The Guid in "N" format keeps each test's sheet path unique.
    /// </summary>
    private readonly string planilla = Path.Combine(Path.GetTempPath(), "carga-" + Guid.NewGuid().ToString("N") + ".xlsx");

    public CargaMasivaTests()
    {
        db.WriteDataAccessConfig("CATALOGOS", "SYSTABLAS");
        db.Execute("INSERT INTO catalogo (idcatalogo, descripcion) VALUES ('C1', 'Catalogo uno')");
        form = new frmMain();
        form.Show();
        // Unchecked so Abrir reads the sheet directly; one test checks it to compare the
        // installed-Excel path.
        Control<CheckBox>("chkUsarExcelInstalado").Checked = false;
    }

    public void Dispose()
    {
        // The form is closed before its sheet is deleted and the database stopped.
        form.Close();
        File.Delete(planilla);
        db.Dispose();
    }

    /// <summary>
    /// Looks only at the form's direct children; a missing name yields null.
    /// </summary>
    private T Control<T>(string nombre) where T : Control => (T)form.Controls[nombre];

    /// <summary>
    /// OnClick is protected, so reflection raises Click as a real click would, running the
    /// handlers.
    /// </summary>
    private static void Clic(Control c) =>
        typeof(Control).GetMethod("OnClick", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(c, new object[] { EventArgs.Empty });

    /// <summary>Runs accion on the dialog of type T once it shows (it is modal).</summary>
    private static void AlMostrarse<T>(Action<T> accion) where T : Form
    {
        // Polls every 100 ms on the UI thread; ticks keep arriving while the modal dialog runs its
        // own message loop.
        var reloj = new Timer { Interval = 100 };
        reloj.Tick += (s, e) =>
        {
            var f = Application.OpenForms.OfType<T>().FirstOrDefault(x => x.Visible);
            if (f == null) return;
            // Stopped before accion runs so the action runs only once.
            reloj.Stop();
            accion(f);
        };
        reloj.Start();
    }

    private void Abrir(params object[][] filas)
    {
        var hoja = new DataTable();
        // The first row holds the titles; each later row is data in the same column order.
        foreach (var titulo in filas[0]) hoja.Columns.Add((string)titulo);
        foreach (var fila in filas.Skip(1)) hoja.Rows.Add(fila);
        // overwriteFile lets a test open a second sheet on the same path.
        MiniExcel.SaveAs(planilla, hoja, overwriteFile: true);
        Control<TextBox>("txtArchivo").Text = planilla;
        Clic(Control<Button>("cmdAbrir"));
    }

    /// <summary>Clicks the column's title and picks the field in frmSeleccionCampos.</summary>
    private void Mapear(int columna, string campo)
    {
        // Registered before the header click, which shows the dialog modally and does not return
        // until it closes.
        AlMostrarse<frmSeleccionCampos>(f =>
        {
            var lista = (ListBox)f.Controls["lstCampos"];
            // Picks the list item whose Campo equals the requested field name.
            lista.SelectedIndex = lista.Items.Cast<CampoSeleccionado>().ToList().FindIndex(c => c.Campo == campo);
            Clic(f.Controls["cmdAceptar"]);
        });
        // Row index -1 in the event arguments marks a click on the column header, not a cell.
        typeof(DataGridView).GetMethod("OnColumnHeaderMouseClick", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(Control<DataGridView>("dgvPlanilla"),
            new object[] { new DataGridViewCellMouseEventArgs(columna, -1, 0, 0, new MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)) });
    }

    private Icarticulos_vista[] Procesar(bool validarNcm)
    {
        Control<ComboBox>("cboCatalogo").SelectedValue = "C1";
        Control<CheckBox>("chkValidarNcm").Checked = validarNcm;
        Clic(Control<Button>("cmdProcesar"));
        // ToArray copies the list the grid is bound to, so later form actions do not change what
        // the test checks.
        return ((System.Collections.Generic.List<Icarticulos_vista>)Control<DataGridView>("dgvResultado").DataSource).ToArray();
    }

    [Fact]
    public void UnaPlanillaMapeadaSeProcesaConLaValidacionNcmYSeTransfiereAlCatalogo()
    {
        // The sheet gives 8471.30.12.100; validation must return the stored code 8471.30.12.100A,
        // while 9999.99.99.999 has no row and fails.
        db.Execute("INSERT INTO ncm ([001], [002], [003], [004]) VALUES ('8471', '30', '.12.100A', 'Portatiles')");
        db.Execute("INSERT INTO catarticulos (IdCatalogo, IDARTICULO, descripcion) VALUES ('C1', 'A-1', 'Vieja')");
        Abrir(new object[] { "Codigo", "Detalle", "Posicion" },
              new object[] { "A-1", "Notebook", "8471.30.12.100" },
              new object[] { "A-2", "Monitor", "9999.99.99.999" });
        Mapear(0, "IdArticulo");
        Mapear(1, "Descripcion");
        Mapear(2, "NCM");

        var articulos = Procesar(validarNcm: true);

        Assert.Equal(new[] { "A-1", "A-2" }, articulos.Select(a => a.IDARTICULO));
        Assert.Equal("8471.30.12.100A", articulos[0].ncm);
        Assert.True(articulos[0].Existe_en_Catalogo);
        Assert.Equal("Vieja", articulos[0].descripcion_catalogo);
        Assert.Equal("ERROR NCM Invalido", articulos[1].Estado_proceso);
        // ArticulosErrors is static, so it counts the single invalid article of this run only
        // because tests run one at a time.
        Assert.Equal(1, ProcesoColumnas.ArticulosErrors);

        // Transfer updates the existing A-1 with the sheet's description and validated NCM, and
        // adds A-2 with estado ERROR.
        Clic(Control<Button>("cmdTransferir"));
        Assert.Equal("Notebook|8471.30.12.100A", db.Scalar("SELECT descripcion + '|' + ncm FROM catarticulos WHERE IdCatalogo = 'C1' AND IDARTICULO = 'A-1'"));
        Assert.Equal("Monitor|ERROR", db.Scalar("SELECT descripcion + '|' + estado FROM catarticulos WHERE IdCatalogo = 'C1' AND IDARTICULO = 'A-2'"));
    }

    [Fact]
    public void LaMarcaDeLaPlanillaEntraAlSufijoDeUnArticuloYaCatalogado()
    {
        // The MARCA column fills suffix AA registered for the article's catalogued NCM, giving
        // "AA(Acme)-".
        db.Execute("INSERT INTO sufijos (posicion, SUFIJO, DETALLE) VALUES ('8471.30.12.100A', 'AA', 'Marca')");
        db.Execute("INSERT INTO catarticulos (IdCatalogo, IDARTICULO, ncm) VALUES ('C1', 'A-1', '8471.30.12.100A')");
        Abrir(new object[] { "Codigo", "Marca" }, new object[] { "A-1", "Acme" });
        Mapear(0, "IdArticulo");
        Mapear(1, "MARCA");

        Assert.Equal("AA(Acme)-", Procesar(validarNcm: false).Single().Sufijos);
    }

    [Fact]
    public void ElCaminoPorExcelInstaladoDaLaMismaTabla()
    {
        // The semicolon in a cell checks that neither read path splits it as a separator.
        object[][] filas = { new object[] { "Codigo", "Detalle" }, new object[] { "A-1", "Uno; con punto y coma" }, new object[] { "A-2", "Dos" } };
        Func<string> tabla = () => string.Join("\n", Control<DataGridView>("dgvPlanilla").Rows.Cast<DataGridViewRow>()
            .Select(r => string.Join("|", r.Cells.Cast<DataGridViewCell>().Select(c => Convert.ToString(c.Value)))));
        Abrir(filas);
        string directa = tabla();
        Control<CheckBox>("chkUsarExcelInstalado").Checked = true;
        Abrir(filas);

        Assert.Equal("Codigo|Detalle\nA-1|Uno; con punto y coma\nA-2|Dos", directa);
        Assert.Equal(directa, tabla());
    }

    [Fact]
    public void UnPaisDesconocidoSePreguntaConFrmgetPaisYQuedaMapeado()
    {
        db.Execute("INSERT INTO PAIS (id, descripcion) VALUES ('AR', 'Argentina')");
        db.Execute("INSERT INTO PAIS (id, descripcion) VALUES ('CN', 'China')");
        // "Rep. Popular China" matches no PAIS description, so processing asks for it in
        // frmgetPais.
        Abrir(new object[] { "IdArticulo", "Origen" }, new object[] { "A-9", "Rep. Popular China" });
        Mapear(1, "Pais_Origen");
        string preguntado = null;
        AlMostrarse<frmgetPais>(f =>
        {
            preguntado = f.PaisExterno;
            var lista = (ListBox)f.Controls["lstPaises"];
            // Index 1 picks the second listed country; the assertions expect CN.
            lista.SelectedIndex = 1;
            Clic(f.Controls["cmdAceptar"]);
        });

        var articulos = Procesar(validarNcm: false);

        Assert.Equal("Rep. Popular China", preguntado);
        Assert.Equal("CN", articulos.Single().IdPais);
        // The answer is saved in mapeo_pais, so the same external name maps without asking again.
        Assert.Equal("CN", db.Scalar("SELECT idPais FROM mapeo_pais WHERE Pais_Externo = 'Rep. Popular China'"));
    }

    [Fact]
    public void UnCatalogoSeBuscaYSeBorraPorSuClave()
    {
        var catalogos = Privenex.CargaMasiva.Net.DAL.SqlFactoryDA.getcatalogoDA();
        Assert.True(catalogos.existById("C1"));
        Assert.False(catalogos.existById("C2"));
        // deleteById returns the count of rows removed.
        Assert.Equal(1, catalogos.deleteById("C1"));
        Assert.False(catalogos.existById("C1"));
    }

    [Fact]
    public void LaInformacionDeUnArticuloQuedaComoEstabaSiUnaFilaNuevaFalla()
    {
        db.Execute("INSERT INTO articulo_informacion VALUES ('C1', 'A-1', 'I1', 'Color', 'Rojo')");
        // The second item has no id, which makes the update fail.
        var informacion = new[] { new BusquedaExtra.Entities.informacionComp { id = "I2", descripcion = "Peso", valor = "2" }, new BusquedaExtra.Entities.informacionComp { descripcion = "Sin id" } };

        var articulos = Privenex.CargaMasiva.Net.DAL.SqlFactoryDA.getcatarticulosDA();
        Assert.False(articulos.updateInformacionArticulo("C1", "A-1", informacion));
        // The failed update leaves the existing I1 row alone and adds no row.
        Assert.Equal(1, Convert.ToInt32(db.Scalar("SELECT COUNT(*) FROM articulo_informacion")));
        Assert.Equal("I1", db.Scalar("SELECT id FROM articulo_informacion"));

        // With only the valid item the update succeeds and the stored id becomes I2.
        Assert.True(articulos.updateInformacionArticulo("C1", "A-1", informacion.Take(1).ToList()));
        Assert.Equal("I2", db.Scalar("SELECT id FROM articulo_informacion"));
    }
}
