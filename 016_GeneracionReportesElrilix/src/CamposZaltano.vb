''' <summary>
''' Cover-sheet fields of one folder, as Sistema.ObtenerCamposZaltano reads them from sp_getcaratula_basico.
''' </summary>
Public Class CamposZaltano
    Public Property Interno As String
    Public Property ClienteNombre As String
    Public Property IdentificadorExterno As String
    Public Property FobDivisas As String
End Class
