Imports Privenex.DamNet
Module Main
    ''' <summary>
    ''' Takes the folder number as the first argument and the INTERNOS connection from DamNet, then
    ''' runs the default instance of frmGalnonia.
    ''' </summary>
    <STAThread()> _
    Public Sub Main(ByVal CmdArgs() As String)
        Try
            Sistema.getInstancia.NroCarpeta = CmdArgs(0)
            Dim DatosConexion As DatosConexionNet = New DamNetMain().getDatosConexion("INTERNOS")
            If Not DatosConexion Is Nothing AndAlso DatosConexion.Tipo = Tipos.SqlServer Then
                Sistema.getInstancia.ConnectionString = DatosConexion.ConnectionStringNet
                Application.Run(frmGalnonia)
            Else
                MsgBox("No se encontro INTERNOS, o el tipo no es SQL")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Module
