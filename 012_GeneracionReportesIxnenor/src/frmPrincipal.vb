''' <summary>
''' Lets the user choose import or export, shows the chosen form modally, then closes itself after
''' that form returns.
''' </summary>
Public Class frmPrincipal

    Private Sub btnImportacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportacion.Click
        GeneracionReportesIxnenor.frmImportacion.ShowDialog()
        Me.Close()
    End Sub

    Private Sub btnExportacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportacion.Click
        GeneracionReportesIxnenor.frmExportacion.ShowDialog()
        Me.Close()
    End Sub
End Class
