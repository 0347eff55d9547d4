''' <summary>
''' Preview form that renders its report viewer's report on load.
''' </summary>
Public Class frmVistaPreviaImportacion

    Private Sub frmVistaPreviaImportacion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.ReportViewer1.RefreshReport()

    End Sub
End Class
