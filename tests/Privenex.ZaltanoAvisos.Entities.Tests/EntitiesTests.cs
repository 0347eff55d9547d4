/*
 * Tests the ZaltanoAvisos entities without a database: validation messages, change tracking with
 * accept and cancel, the shared EntityManager cache, adding and cancelling rows through a
 * BindingSource, and deep copies of a parent-child graph.
 */
using System.ComponentModel;
using System.Windows.Forms;
using Privenex.ZaltanoAvisos.Entities;
using Xunit;

public class EntitiesTests
{
    [Fact]
    public void ValidationReportsTooLongAndMissingValues()
    {
        var catalogo = new Catalogo { Idcatalogo = "C1", Descripcion = new string('x', 101) };
        // The 101-character description is one over the limit of 100 named in the message.
        Assert.Contains("Descripcion can not exceed 100", ((IDataErrorInfo)catalogo)["Descripcion"]);
        catalogo.Idcatalogo = null;
        Assert.False(catalogo.IsValid);
        Assert.Contains("Idcatalogo can not be null", catalogo.Error);
        catalogo.Idcatalogo = "C1";
        catalogo.Descripcion = "ok";
        Assert.True(catalogo.IsValid);
        Assert.Equal("", catalogo.Error);
    }

    [Fact]
    public void ChangesAreTrackedAcceptedAndCancelled()
    {
        var aviso = new Avisos { Catalogo = "C1", Ncm = "1111" };
        // A new entity starts Added. AcceptChanges makes it Unchanged and clean, which is the
        // state CancelChanges returns to below.
        Assert.Equal(EntityState.Added, aviso.EntityState);
        aviso.AcceptChanges();
        Assert.False(aviso.IsDirty);
        aviso.Ncm = "2222";
        Assert.Equal(EntityState.Changed, aviso.EntityState);
        Assert.True(aviso.IsPropertyChanged("Ncm"));
        Assert.False(aviso.IsPropertyChanged("Catalogo"));
        aviso.CancelChanges();
        Assert.Equal("1111", aviso.Ncm);
        Assert.Equal(EntityState.Unchanged, aviso.EntityState);
    }

    [Fact]
    public void TrackedRowsAreSharedUntilChangedWhenChangesAreNotTracked()
    {
        var first = EntityManager.LocateOrCreate<Avisos>("Avisos|7", "Avisos", System.Type.GetType("Northwind.Entities.EntityFactory"), true);
        // Events are suppressed while the key is set, so setting it does not count as a change.
        first.SuppressEntityEvents = true; first.Id = 7; first.SuppressEntityEvents = false;
        first.AcceptChanges();
        // For Avisos with id 7, ConstructKeyFromPkItems gives a key that finds the instance stored
        // under "Avisos|7", so the cache hands back the first object.
        Assert.Same(first, EntityManager.LocateOrCreate<Avisos>(EntityLocator.ConstructKeyFromPkItems(typeof(Avisos), 7), "Avisos", null, true));
        // TrackChangedEntities is static state, and the finally restores it so later tests still
        // track changes.
        EntityManager.TrackChangedEntities = false;
        try { first.Ncm = "3333"; }
        finally { EntityManager.TrackChangedEntities = true; }
        // With tracking off, changing the entity takes it out of the cache, so its key no longer
        // finds it.
        Assert.False(first.IsEntityTracked);
        Assert.Null(EntityManager.LocateEntity<Avisos>("Avisos|7", true));
        Assert.False(EntityManager.StopTracking(null));
    }

    [Fact]
    public void GridRowsAddedThroughBindingSourceAreKeptOrDroppedOnCancel()
    {
        var list = new TList<Avisos>();
        var source = new BindingSource { DataSource = list };
        var cancelled = 0;
        var row = (Avisos)source.AddNew();
        row.CancelAddNew += (s, e) => cancelled++;
        // Cancelling the pending new row removes it from the list, raises CancelAddNew once and
        // clears its ParentCollection.
        source.CancelEdit();
        Assert.Empty(list);
        Assert.Equal(1, cancelled);
        Assert.Null(row.ParentCollection);
        row = (Avisos)source.AddNew();
        row.CancelAddNew += (s, e) => cancelled++;
        list.CancelNew(0); // as a grid's CurrencyManager does
        Assert.Empty(list);
        Assert.Equal(2, cancelled);

        row = (Avisos)source.AddNew();
        ((IEditableObject)row).BeginEdit(); // as a grid does on editing the new row
        row.Catalogo = "C1";
        // EndEdit commits the new row, which then has the list as its ParentCollection.
        source.EndEdit();
        Assert.Same(list, row.ParentCollection);
        ((IEditableObject)row).BeginEdit();
        row.Ncm = "1";
        ((IEditableObject)row).CancelEdit();
        Assert.Single(list);
        Assert.Null(row.Ncm);
        Assert.Equal(EntityState.Added, row.EntityState);
    }

    [Fact]
    public void DeepCopyKeepsTheGraphAndItsCycles()
    {
        var texto = new AvisosTextos { Texto = "aviso" };
        var aviso = new Avisos { Catalogo = "C1", IdAvisosTextosSource = texto };
        texto.AvisosCollection.Add(aviso);
        var copy = texto.DeepCopy();
        Assert.NotSame(texto, copy);
        Assert.Equal("aviso", copy.Texto);
        var avisoCopy = Assert.Single(copy.AvisosCollection);
        Assert.NotSame(aviso, avisoCopy);
        Assert.Equal("C1", avisoCopy.Catalogo);
        // The copied child points at the copied parent and its collection, so the cycle is rebuilt
        // inside the copy and does not link back to the source.
        Assert.Same(copy, avisoCopy.IdAvisosTextosSource);
        Assert.Same(copy.AvisosCollection, avisoCopy.ParentCollection);
        Assert.Equal(EntityState.Added, avisoCopy.EntityState);
    }
}
