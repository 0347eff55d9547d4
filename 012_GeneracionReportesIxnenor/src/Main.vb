' Reads a folder number and a subregime code from the command line into the shared Sistema
' instance. It then looks up the "INTERNOS" connection and, only when that connection is Pervasive
' SQL, stores its connection string and classifies the subregime. Finally it opens the import or
' the export form modally.
Imports Privenex.DamNet
Module Main
    <STAThread()> _
    Public Function Main(ByVal CmdArgs() As String) As Integer
        Try
            ' Two arguments are required; with fewer, the index throws and the Catch shows the
            ' message.
            Sistema.getInstancia.NroCarpeta = CmdArgs(0)
            Sistema.getInstancia.Subregimen = CmdArgs(1)
            '************************************************************
            Dim ConnectionString As String
            Dim DamNet As DamNetMain = New DamNetMain
            Dim DatosConexion As DatosConexionNet = DamNet.getDatosConexion("INTERNOS")
            If Not DatosConexion Is Nothing AndAlso DatosConexion.Tipo = Tipos.PervasiveSQL Then
                ConnectionString = DatosConexion.ConnectionStringNet
                Sistema.getInstancia.ConnectionString = ConnectionString
                ' This must follow the connection string assignment; it sets EsImportacion, which
                ' the branch below reads.
                Sistema.getInstancia.ChequearSubRegimen()
                If Sistema.getInstancia.EsImportacion Then
                    GeneracionReportesIxnenor.frmImportacion.ShowDialog()
                Else
                    GeneracionReportesIxnenor.frmExportacion.ShowDialog()
                End If
            Else
                MsgBox("No se encontro INTERNOS, o el tipo no es SQL")
                Return 0
            End If
            '************************************************************
            Return 0
        Catch ex As Exception
            ' After an error the function reaches End Function without a Return, so it yields the
            ' Integer default 0.
            MsgBox(ex.Message)
        End Try
    End Function
End Module
