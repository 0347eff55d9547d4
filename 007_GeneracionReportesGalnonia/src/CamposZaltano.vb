Namespace Entidades
    ''' <summary>
    ''' Cover-sheet fields of one folder that frmGalnonia shows; Facturas holds every invoice number.
    ''' </summary>
    Public Class CamposZaltano
        Public Property ClienteNombre As String
        Public Property VendedorComprador As String
        Public Property FobDivisas As String
        Public Property FechaInicioOperacion As String
        Public Property Facturas As List(Of String)
    End Class
End Namespace
