''' <summary>
''' Preview form that renders whatever report ReportViewer1 holds when it loads, with no other code.
''' </summary>
Public Class frmVistaPreviaDeclaracionIgnorarContenidoDorso

    Private Sub frmVistaPreviaDeclaracionIgnorarContenidoDorso_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.ReportViewer1.RefreshReport()
    End Sub

End Class
