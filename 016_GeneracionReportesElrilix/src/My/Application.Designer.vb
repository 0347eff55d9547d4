Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.GeneracionReportesElrilix.frmAutorizacionImportacionExportacion
        End Sub
    End Class
End Namespace
