''' <summary>
''' Takes a folder number and subregime from the first two command-line arguments and stores them in
''' the shared Sistema instance. It then loads the "INTERNOS" connection settings and keeps the
''' SqlServer connection string. Finally it asks Sistema whether the subregime is an import and
''' opens the import or export dialog. Any exception is shown in a message box.
''' </summary>
Module Main
    <STAThread()> _
    Function Main(ByVal CmdArgs() As String) As Integer


        Try


            GeneracionReportesFenrinex.Sistema.getInstancia.NroCarpeta = CmdArgs(0)
            GeneracionReportesFenrinex.Sistema.getInstancia.Subregimen = CmdArgs(1)

            Dim dam As New Privenex.DamNet.DamNetMain()

            Dim cs As String


            Dim DatosConexionNet As Privenex.DamNet.DatosConexionNet = dam.getDatosConexion("INTERNOS")


            ' Only a SqlServer connection is accepted; otherwise the tool stops with exit code 0.
            If Not DatosConexionNet Is Nothing AndAlso DatosConexionNet.Tipo = Privenex.DamNet.Tipos.SqlServer Then cs = DatosConexionNet.ConnectionStringNet Else MsgBox("No se encontro INTERNOS, o el tipo no es SQL") : Return 0


            GeneracionReportesFenrinex.Sistema.getInstancia.ConnectionString = cs
            ' This must follow the connection string assignment. ChequearSubRegimen does nothing
            ' without a connection string, which would leave EsImportacion False and always open
            ' the export form.
            GeneracionReportesFenrinex.Sistema.getInstancia.ChequearSubRegimen()

            If GeneracionReportesFenrinex.Sistema.getInstancia.EsImportacion Then

                frmImportacion.ShowDialog()

            Else

                frmExportacion.ShowDialog()
            End If


            Return 0

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Function

End Module
