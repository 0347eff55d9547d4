Imports System.Reflection
Imports Microsoft.Reporting.WinForms

Public Class NotaEntregaTests

    ' The form the program opens: My.Forms' default instance, which frmAgregar writes back into.
    Private Shared Function Predeterminado(ByVal nombre As String) As Form
        ' My.MyProject is looked up by its full name, and its non-public shared Forms property is
        ' read through reflection.
        Dim formas = GetType(frmNotaEntrega).Assembly.GetType("GeneracionReportesGalneRel.My.MyProject").GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        ' The property named after the form returns My.Forms' default instance, created on first
        ' access.
        Return CType(formas.GetType().GetProperty(nombre).GetValue(formas), Form)
    End Function

    Private Shared Function Abierto(ByVal nombre As String) As Form
        ' Only shown forms are matched.
        Return Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Name = nombre AndAlso f.Visible)
    End Function

    <Fact>
    Public Sub LasFilasDeAgregarVuelvenUnaPorLineaYLleganAlImpresoYALaVistaPrevia()
        Dim form = Predeterminado("frmNotaEntrega")
        form.Show()
        ' This timer watches only for the dialog and stops as soon as it appears.
        Dim reloj As New Timer With {.Interval = 100}
        AddHandler reloj.Tick,
            Sub()
                Dim dialogo = Abierto("frmAgregar")
                If dialogo Is Nothing Then Return
                reloj.Stop()
                Dim boton = CType(dialogo.Controls("btnAgregar"), Button)
                boton.PerformClick() ' all boxes empty: adds no row
                ' Two rows are typed, each one added with the same button, after the empty click.
                For Each fila In {New String() {"ACME", "001", "10", "Caja", "Tornillos", "25"}, New String() {"SOL", "002", "5", "Bolsa", "Arandelas", "3"}}
                    For i = 0 To 5
                        dialogo.Controls(New String() {"txtMarca", "txtNumero", "txtCantidad", "txtEnvase", "txtContenido", "txtKilos"}(i)).Text = fila(i)
                    Next
                    boton.PerformClick()
                Next
                dialogo.Close()
            End Sub
        reloj.Start()
        ' The note number goes into txtNumero, and moving focus to txtMarca is expected to open
        ' frmAgregar.
        form.Controls("txtNumero").Text = "A-123"
        form.Controls("txtMarca").Focus()
        Dim limite = Date.Now.AddSeconds(20)
        ' DoEvents lets the timer fire. The loop waits until txtKilos, the last column, is filled,
        ' or for 20 seconds.
        Do While form.Controls("txtKilos").Text = "" AndAlso Date.Now < limite
            Application.DoEvents()
        Loop

        Dim n = vbNewLine
        ' The empty click added nothing, so each box holds exactly two lines.
        Assert.Equal("ACME" & n & "SOL" & n, form.Controls("txtMarca").Text)
        ' The dialog's txtNumero lands in txtNumero2, because the main form's txtNumero holds the
        ' note number "A-123".
        Assert.Equal("001" & n & "002" & n, form.Controls("txtNumero2").Text)
        Assert.Equal("10" & n & "5" & n, form.Controls("txtCantidad").Text)
        Assert.Equal("Caja" & n & "Bolsa" & n, form.Controls("txtEnvase").Text)
        Assert.Equal("Tornillos" & n & "Arandelas" & n, form.Controls("txtContenido").Text)
        Assert.Equal("25" & n & "3" & n, form.Controls("txtKilos").Text)
        ' What Imprimir prints: the hidden viewer.
        Dim impreso = form.Controls.Find("ReportViewer1", True).OfType(Of ReportViewer)().Single().Text
        Assert.Contains("Marca: ACME" & n & "SOL", impreso)
        Assert.Contains("Kilos: 25" & n & "3", impreso)

        ' No timer is used here: the preview is looked up right after the click returns. This
        ' relies on the click showing the preview without blocking; otherwise Abierto gives
        ' Nothing and the next line throws.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form.Controls("lblVistaPrevia"), {EventArgs.Empty})
        Dim vista = Abierto("frmNotaEntregaVistaPrevia")
        Dim mostrado = vista.Controls.OfType(Of ReportViewer)().Single().Text
        ' The preview is closed before the main form.
        vista.Close()
        form.Close()
        Assert.Contains("Numero: A-123", mostrado)
        Assert.Contains("Marca: ACME" & n & "SOL", mostrado)
        Assert.Contains("Kilos: 25" & n & "3", mostrado)
    End Sub

End Class
