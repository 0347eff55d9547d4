''' <summary>
''' Preview form that renders its ReportViewer's report as soon as it loads.
''' </summary>
Public Class frmVistaPrevia

    Private Sub frmVistaPrevia_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.ReportViewer1.RefreshReport()
    End Sub

End Class
