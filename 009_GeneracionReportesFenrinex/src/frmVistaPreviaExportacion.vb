' Hosts a report viewer and renders its configured report when the export preview loads.
Imports Microsoft.Reporting.WinForms

Public Class frmVistaPreviaExportacion

    Private Sub frmVistaPreviaExportacion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.ReportViewer1.RefreshReport()

    End Sub
End Class
