''' <summary>
''' Sistema keeps one lazily created shared instance that holds a folder number, a subregime code,
''' an import flag and a connection string for the whole program. The two database methods read this
''' shared state, so ConnectionString and either NroCarpeta or Subregimen must be set before calling
''' them. ObtenerCamposZaltano runs a stored procedure for the folder and copies the first row into
''' a CamposZaltano. ChequearSubRegimen looks up the subregime and stores the result in
''' EsImportacion. Producto is a separate holder of product fields, all kept as text.
''' </summary>
Public Class Sistema
    ''' <summary>
    ''' Created on the first getInstancia call and reused afterwards, so every caller reads and
    ''' writes the same property values.
    ''' </summary>
    Private Shared Instancia As Sistema
    Private c_NroCarpeta As String
    Private c_Subregimen As String
    ''' <summary>
    ''' Starts as False and changes only through the setter or ChequearSubRegimen.
    ''' </summary>
    Private c_EsImportacion As Boolean
    ''' <summary>
    ''' While this is Nothing, neither database method touches the database.
    ''' </summary>
    Private c_ConnectionString As String

    Public Shared Function getInstancia() As Sistema
        If Instancia Is Nothing Then
            Instancia = New Sistema
        End If
        Return Instancia
    End Function
    Public Property NroCarpeta() As String
        Get
            Return c_NroCarpeta
        End Get
        Set(ByVal value As String)
            c_NroCarpeta = value
        End Set
    End Property
    Public Property Subregimen() As String
        Get
            Return c_Subregimen
        End Get
        Set(ByVal value As String)
            c_Subregimen = value
        End Set
    End Property
    Public Property EsImportacion() As Boolean
        Get
            Return c_EsImportacion
        End Get
        Set(ByVal value As Boolean)
            c_EsImportacion = value
        End Set
    End Property
    Public Property ConnectionString() As String
        Get
            Return c_ConnectionString
        End Get
        Set(ByVal value As String)
            c_ConnectionString = value
        End Set
    End Property
    ''' <summary>
    ''' Returns Nothing in three cases: no connection string, no rows returned, or any error, which
    ''' first shows a message box.
    ''' </summary>
    Public Function ObtenerCamposZaltano() As CamposZaltano
        Try
            If Not ConnectionString Is Nothing Then
                Dim sql As New BaseDatos.clsSQL(ConnectionString)
                ' Quotes are doubled to keep the folder number inside the SQL literal, so A'1 is
                ' sent as 'A''1'.
                sql.EjecutarQuery("sp_getcaratula_basico '" & Replace(NroCarpeta, "'", "''") & "'")
                Dim camposZaltano As New CamposZaltano
                ' Only the first row of the first table is read, and any further rows are ignored.
                If sql.DataSet.Tables(0).Rows.Count > 0 Then
                    ' CStr throws on a DBNull column, which lands in the Catch block and returns
                    ' Nothing.
                    camposZaltano.Interno = CStr(sql.DataSet.Tables(0).Rows(0).Item("interno"))
                    camposZaltano.ClienteNombre = CStr(sql.DataSet.Tables(0).Rows(0).Item("clienteNombre"))
                    camposZaltano.IdentificadorExterno = CStr(sql.DataSet.Tables(0).Rows(0).Item("identificador_externo"))
                    camposZaltano.FobDivisas = CStr(sql.DataSet.Tables(0).Rows(0).Item("fobdivisas"))
                    Return camposZaltano
                Else
                    Return Nothing
                End If
            Else
                Return Nothing
            End If
        Catch ex As Exception
            MsgBox("Funcion: ObtenerCamposZaltano() - " & ex.Message)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' When ConnectionString is Nothing, EsImportacion keeps its previous value.
    ''' </summary>
    Public Sub ChequearSubRegimen()
        Try
            If Not ConnectionString Is Nothing Then
                Dim sql As New BaseDatos.clsSQL(ConnectionString)
                ' The subregime value gets the same quote doubling as the folder number.
                sql.EjecutarQuery("select CSTAIMPEXP from sta where id = '" & Replace(Subregimen, "'", "''") & "'")
                ' With no matching row, Rows(0) throws, so the message box appears and
                ' EsImportacion is set to False. Only a trimmed "I" counts as import;
                ' anything else sets False.
                If Trim(CStr(sql.DataSet.Tables(0).Rows(0)(0))) = "I" Then
                    EsImportacion = True
                Else
                    EsImportacion = False
                End If
            End If
        Catch ex As Exception
            MsgBox("Funcion: ChequearSubRegimen() - " & ex.Message)
            EsImportacion = False
        End Try
    End Sub
End Class
''' <summary>
''' Plain data holder for product fields, with no validation or behavior.
''' </summary>
Public Class Producto
    Private c_Nombre As String
    Private c_Certificado As String
    ''' <summary>
    ''' Quantity, expiry date and FCA value are all stored as strings, so nothing here parses or
    ''' checks number or date formats.
    ''' </summary>
    Private c_Cantidad As String
    Private c_LoteSerie As String
    Private c_FechaVto As String
    Private c_ValorFCA As String
    Public Property Nombre() As String
        Get
            Return c_Nombre
        End Get
        Set(ByVal value As String)
            c_Nombre = value
        End Set
    End Property
    Public Property Certificado() As String
        Get
            Return c_Certificado
        End Get
        Set(ByVal value As String)
            c_Certificado = value
        End Set
    End Property
    Public Property Cantidad() As String
        Get
            Return c_Cantidad
        End Get
        Set(ByVal value As String)
            c_Cantidad = value
        End Set
    End Property
    Public Property LoteSerie() As String
        Get
            Return c_LoteSerie
        End Get
        Set(ByVal value As String)
            c_LoteSerie = value
        End Set
    End Property
    Public Property FechaVto() As String
        Get
            Return c_FechaVto
        End Get
        Set(ByVal value As String)
            c_FechaVto = value
        End Set
    End Property
    Public Property ValorFCA() As String
        Get
            Return c_ValorFCA
        End Get
        Set(ByVal value As String)
            c_ValorFCA = value
        End Set
    End Property
End Class
