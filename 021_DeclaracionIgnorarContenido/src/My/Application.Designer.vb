Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.DeclaracionIgnorarContenido.frmDeclaracionIgnorarContenido
        End Sub
    End Class
End Namespace
