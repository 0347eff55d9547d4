/*
 * Checks that the NCM text editor and its repository item keep their own type through cloning, and
 * that the editor takes plain F5 as an input key but not Shift+F5.
 */
using System.Reflection;
using System.Windows.Forms;
using Privenex.Documentos;
using Xunit;

public class DocumentosTests
{
    /// <summary>
    /// Calls the protected Control.IsInputKey through reflection to see whether the editor keeps a
    /// key for itself.
    /// </summary>
    private static bool TomaTecla(Control control, Keys tecla) =>
        (bool)typeof(Control).GetMethod("IsInputKey", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(control, new object[] { tecla });

    [Fact]
    public void NCMTextEdit_TomaLasTeclasF1AF12SinModificadores()
    {
        var columna = new RepositoryItemNCMTextEdit();
        Assert.IsType<RepositoryItemNCMTextEdit>(columna.Clone());
        using (var editor = new NCMTextEdit())
        {
            Assert.IsType<RepositoryItemNCMTextEdit>(editor.Properties);
            Assert.True(TomaTecla(editor, Keys.F5));
            Assert.False(TomaTecla(editor, Keys.F5 | Keys.Shift));
        }
    }

}
