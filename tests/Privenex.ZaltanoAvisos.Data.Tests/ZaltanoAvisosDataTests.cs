/*
 * Integration tests for the ZaltanoAvisos data layer against one database that StandInFixture
 * shares across the class. UseProvider registers a SqlNetTiersProvider with DataRepository, in
 * text mode or stored-procedure mode, and the tests then call DataRepository's static providers.
 * They cover the insert form, insert, read, update and delete of Avisos in both modes, Find with a
 * where text, and deep loading of a text's avisos.
 */
using System;
using System.Collections.Specialized;
using System.Linq;
using System.Windows.Forms;
using Privenex.Tests;
using Privenex.ZaltanoAvisos.ABM;
using Privenex.ZaltanoAvisos.Data;
using Privenex.ZaltanoAvisos.Data.SqlClient;
using Privenex.ZaltanoAvisos.Entities;
using Xunit;

public sealed class StandInFixture : IDisposable
{
    public readonly SqlServerStandIn Db = SqlServerStandIn.Start();
    public void Dispose() { Db.Dispose(); }
}

public class ZaltanoAvisosDataTests : IClassFixture<StandInFixture>
{
    private readonly SqlServerStandIn db;

    public ZaltanoAvisosDataTests(StandInFixture fixture)
    {
        db = fixture.Db;
    }

    // The provider as 001 configures it, in text or stored-procedure mode.
    private void UseProvider(bool useStoredProcedure)
    {
        var provider = new SqlNetTiersProvider();
        // The name carries the mode, so the two modes register as "TestFalse" and "TestTrue".
        provider.Initialize("Test" + useStoredProcedure, new NameValueCollection {
            { "UseStoredProcedure", useStoredProcedure.ToString() }, { "EnableEntityTracking", "true" },
            { "EntityCreationalFactoryType", "Northwind.Entities.EntityFactory" }, { "ConnectionString", db.ConnectionString } });
        DataRepository.LoadProvider(provider, true);
    }

    [Fact]
    public void InsertarAddsTheTypedTextAsAnAvisosTextosRow()
    {
        Program.CSGLOBAL = db.ConnectionString;
        using (var form = new frmAvisosTextosAlta())
        {
            form.Show();
            form.Controls["textBoxAvisoTexto"].Text = "Requiere licencia\r\nde importación";
            ((Button)form.Controls["btnInsertar"]).PerformClick();
        }
        // The typed text has a line break and an accented letter, and the N prefix keeps the count
        // query's comparison in Unicode.
        Assert.Equal(1, Convert.ToInt32(db.Scalar("SELECT COUNT(*) FROM AvisosTextos WHERE texto = N'Requiere licencia\r\nde importación'")));
    }

    [Theory]
    [InlineData(false)]
    [InlineData(true)]
    public void AvisosAreInsertedReadUpdatedAndDeleted(bool useStoredProcedure)
    {
        UseProvider(useStoredProcedure);
        var provider = DataRepository.AvisosProvider;
        // Articulo carries the mode, so the theory's two runs add different rows to the shared
        // database.
        var aviso = new Avisos { Catalogo = "CAT9", Articulo = "ART-" + useStoredProcedure, Ncm = "8471.30.12", Paisorigen = "CN" };
        Assert.True(provider.Insert(aviso));
        // Insert writes the new identity into the entity and leaves it Unchanged, so it can be
        // read back by Id.
        Assert.True(aviso.Id > 0);
        Assert.Equal(EntityState.Unchanged, aviso.EntityState);

        var read = provider.GetById(aviso.Id);
        Assert.Equal(aviso.Articulo, read.Articulo);
        read.Paisorigen = "BR";
        provider.Save(read);
        Assert.Equal("BR", db.Scalar("SELECT paisorigen FROM Avisos WHERE id = " + aviso.Id));

        // MarkToDelete makes the next Save delete the row, so GetById then finds nothing.
        read.MarkToDelete();
        provider.Save(read);
        Assert.Null(provider.GetById(aviso.Id));
    }

    [Fact]
    public void FindReadsTheWhereTextAndCatarticulosAreFoundByKey()
    {
        UseProvider(false);
        db.Execute("INSERT INTO catarticulos (IdCatalogo, IDARTICULO, ncm, descripcion) VALUES ('CatA', 'Tornillo', '7318.15.00', 'tornillo M6'), ('CatA', 'Tuerca', '7318.16.00', 'tuerca M6'), ('CatB', 'Tornillo', '7318.15.00', 'otro')");
        var articulos = DataRepository.CatarticulosProvider;

        // Values are lower-cased by the parser; SQL Server compares them without case.
        Assert.Equal(new[] { "Tornillo", "Tuerca" }, articulos.Find(null, "IdCatalogo = 'CatA'").Select(a => a.Idarticulo).OrderBy(x => x));
        Assert.Equal("Tornillo", articulos.Find(null, "IdCatalogo = 'CatA' AND ncm = '7318.15.00'").Single().Idarticulo);
        // Each of the three rows meets one OR term: CatB Tornillo by catalog, CatA Tuerca by
        // article, and CatA Tornillo by its ncm.
        Assert.Equal(3, articulos.Find(null, "IdCatalogo = 'CatB' OR Idarticulo = 'Tuerca' OR ncm = '7318.15.00'").Count);
        // A where text followed by another statement returns no rows. The lookup of Tuerca below
        // still finds its row, so the table kept its rows.
        Assert.Empty(articulos.Find(null, "IdCatalogo = 'CatA'; DELETE FROM catarticulos"));
        Assert.Throws<ArgumentException>(() => articulos.Find(null, "Color = 'rojo'"));

        // The key is catalog plus article, and Tuerca exists only under CatA.
        var tuerca = articulos.GetByIdCatalogoIdarticulo("CatA", "Tuerca");
        Assert.Equal("tuerca M6", tuerca.Descripcion);
        Assert.Null(articulos.GetByIdCatalogoIdarticulo("CatB", "Tuerca"));
    }

    [Fact]
    public void DeepLoadFillsTheAvisosOfANoticeText()
    {
        UseProvider(true);
        var texto = new AvisosTextos { Texto = "Controlar origen" };
        DataRepository.AvisosTextosProvider.Insert(texto);
        foreach (var articulo in new[] { "A1", "A2" })
            DataRepository.AvisosProvider.Insert(new Avisos { Catalogo = "CAT7", Articulo = articulo, IdAvisosTextos = texto.Id });
        DataRepository.AvisosProvider.Insert(new Avisos { Catalogo = "CAT7", Articulo = "sin texto" });

        var leido = DataRepository.AvisosTextosProvider.GetById(texto.Id);
        DataRepository.AvisosTextosProvider.DeepLoad(null, leido, true, DeepLoadType.IncludeChildren, typeof(TList<Avisos>));

        Assert.Equal(new[] { "A1", "A2" }, leido.AvisosCollection.Select(a => a.Articulo).OrderBy(x => x));
        // Each child's IdAvisosTextosSource is the loaded parent itself.
        Assert.All(leido.AvisosCollection, a => Assert.Same(leido, a.IdAvisosTextosSource));
    }
}
