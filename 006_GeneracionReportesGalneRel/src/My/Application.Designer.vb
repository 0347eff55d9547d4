Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.GeneracionReportesGalneRel.frmNotaEntrega
        End Sub
    End Class
End Namespace
