Imports System.Reflection
Imports Microsoft.Reporting.WinForms

Public Class AutorizacionImportacionExportacionTests

    ' The form the program opens: My.Forms' default instance, which frmAgregarProductos writes back into.
    Private Shared Function Predeterminado(ByVal nombre As String) As Form
        ' My.MyProject is looked up by its full name, and its non-public shared Forms property is
        ' read through reflection.
        Dim formas = GetType(frmAutorizacionImportacionExportacion).Assembly.GetType("GeneracionReportesElrilix.My.MyProject").GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        ' The property named after the form returns My.Forms' default instance, which is created
        ' on first access.
        Return CType(formas.GetType().GetProperty(nombre).GetValue(formas), Form)
    End Function

    Private Shared Function Abierto(ByVal nombre As String) As Form
        ' Only shown forms count, so a created but hidden form is not matched.
        Return Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Name = nombre AndAlso f.Visible)
    End Function

    <Fact>
    Public Sub LasFilasDeAgregarProductosVuelvenUnaPorLineaYLleganAlImpresoYALaVistaPrevia()
        Dim form = Predeterminado("frmAutorizacionImportacionExportacion")
        form.Show()
        Dim mostrado As String = Nothing
        ' One timer serves two forms: the preview, and the products dialog that the main form
        ' opens.
        Dim reloj As New Timer With {.Interval = 100}
        AddHandler reloj.Tick,
            Sub()
                Dim vista = Abierto("frmVistaPreviaAutorizacionImportacionExportacion")
                ' Only the preview branch stops the timer. The timer therefore keeps polling after
                ' the dialog is handled, until the preview is opened later.
                If vista IsNot Nothing Then
                    reloj.Stop()
                    mostrado = vista.Controls.OfType(Of ReportViewer)().Single().Text
                    vista.Close()
                End If
                Dim dialogo = Abierto("frmAgregarProductos")
                ' Returning here leaves the timer running until the dialog shows up.
                If dialogo Is Nothing Then Return
                ' Two rows are typed and added one at a time with btnAgregar, each row's six
                ' values going to the matching dialog boxes.
                For Each fila In {New String() {"Amoxicilina", "C-100", "50", "L7", "12/2027", "1500"}, New String() {"Ibuprofeno", "C-200", "20", "L9", "01/2028", "800"}}
                    For i = 0 To 5
                        dialogo.Controls(New String() {"txtNombre", "txtCertificado", "txtCantidad", "txtLoteSerie", "txtFechaVto", "txtValorFCA"}(i)).Text = fila(i)
                    Next
                    CType(dialogo.Controls("btnAgregar"), Button).PerformClick()
                Next
                ' Closing the dialog hands control back to the main form, which writes the added
                ' rows into its own boxes.
                dialogo.Close()
            End Sub
        reloj.Start()
        form.Controls("txtNumero").Text = "1234"
        ' Moving focus to txtNombre after the number is expected to open frmAgregarProductos.
        form.Controls("txtNombre").Focus()
        Dim limite = Date.Now.AddSeconds(20)
        ' DoEvents pumps messages so timer ticks can fire. The loop stops once txtValorFCA, the
        ' last column, is filled, or after 20 seconds.
        Do While form.Controls("txtValorFCA").Text = "" AndAlso Date.Now < limite
            Application.DoEvents()
        Loop

        Dim n = vbNewLine
        ' Each row's value is followed by vbNewLine, the last one included: "Amoxicilina" n
        ' "Ibuprofeno" n.
        Assert.Equal("Amoxicilina" & n & "Ibuprofeno" & n, form.Controls("txtNombre").Text)
        Assert.Equal("C-100" & n & "C-200" & n, form.Controls("txtCertificado").Text)
        Assert.Equal("50" & n & "20" & n, form.Controls("txtCantidad").Text)
        Assert.Equal("L7" & n & "L9" & n, form.Controls("txtLoteSerie").Text)
        ' The dialog's txtFechaVto ends up in the main form's txtFechaVencimiento.
        Assert.Equal("12/2027" & n & "01/2028" & n, form.Controls("txtFechaVencimiento").Text)
        Assert.Equal("1500" & n & "800" & n, form.Controls("txtValorFCA").Text)
        ' What Imprimir prints: the hidden viewer.
        Dim impreso = form.Controls.Find("ReportViewer1", True).OfType(Of ReportViewer)().Single().Text
        Assert.Contains("Nombre: Amoxicilina" & n & "Ibuprofeno", impreso)
        Assert.Contains("FechaVto: 12/2027" & n & "01/2028", impreso)

        ' The label click opens the preview; the timer, still polling, reads its text into
        ' mostrado and closes it.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form.Controls("lblVistaPrevia"), {EventArgs.Empty})
        form.Close()
        ' The number typed before the dialog opened also reaches the preview.
        Assert.Contains("N°: 1234", mostrado)
        Assert.Contains("Nombre: Amoxicilina" & n & "Ibuprofeno", mostrado)
        Assert.Contains("FechaVto: 12/2027" & n & "01/2028", mostrado)
    End Sub

End Class
