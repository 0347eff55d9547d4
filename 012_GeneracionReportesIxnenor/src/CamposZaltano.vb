''' <summary>
''' Cover-sheet fields of one folder as Sistema reads them; Factura holds up to two invoice numbers
''' joined with a comma.
''' </summary>
Public Class CamposZaltano
    Public Property Interno As String
    Public Property ClienteNombre As String
    Public Property IdentificadorExterno As String
    Public Property FobDivisas As String
    Public Property Proveedor As String
    Public Property TieneDescripcionMercaderia As String
    Public Property DescripcionMercaderia As String
    Public Property Factura As String
End Class
