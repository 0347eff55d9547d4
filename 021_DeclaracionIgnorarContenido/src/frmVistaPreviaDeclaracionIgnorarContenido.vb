''' <summary>
''' Front preview form that renders whatever report ReportViewer1 holds when the form loads.
''' </summary>
Public Class frmVistaPreviaDeclaracionIgnorarContenido

    Private Sub frmVistaPreviaDeclaracionIgnorarContenido_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.ReportViewer1.RefreshReport()
    End Sub

End Class
