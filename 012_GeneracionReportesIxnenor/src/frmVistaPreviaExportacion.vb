''' <summary>
''' Refreshes its report viewer on load so the report renders when opened.
''' </summary>
Public Class frmVistaPreviaExportacion

    Private Sub frmVistaPreviaExportacion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.ReportViewer1.RefreshReport()

    End Sub

End Class
