' Holds the process-wide state (folder number, subregime, connection string, import flag) in one
' lazily created Sistema instance and runs the database lookups that use it. Main fills
' NroCarpeta, Subregimen and ConnectionString first, then calls ChequearSubRegimen to set
' EsImportacion. ObtenerCamposZaltano reads header fields for the folder. Both methods return
' quietly when no connection string is set and report failures in a message box instead of
' throwing.
Imports BaseDatos

Public Class Sistema

    Private Shared Instancia As Sistema

    ''' <summary>
    ''' Created on the first call, so every caller reads and writes the same fields.
    ''' </summary>
    Public Shared Function getInstancia() As Sistema
        If Instancia Is Nothing Then Instancia = New Sistema
        Return Instancia

    End Function

#Region "Propiedades Generales"

    Private c_NroCarpeta As String
    Public Property NroCarpeta() As String
        Get
            Return Me.c_NroCarpeta
        End Get
        Set(ByVal value As String)
            Me.c_NroCarpeta = value
        End Set
    End Property


    Private c_Subregimen As String
    Public Property Subregimen() As String
        Get
            Return Me.c_Subregimen
        End Get
        Set(ByVal value As String)
            Me.c_Subregimen = value
        End Set
    End Property

    Private c_EsImportacion As Boolean
    Public Property EsImportacion() As Boolean
        Get
            Return Me.c_EsImportacion
        End Get
        Set(ByVal value As Boolean)
            Me.c_EsImportacion = value
        End Set
    End Property

    Private c_ConnectionString As String
    Public Property ConnectionString As String
        Get
            Return Me.c_ConnectionString
        End Get
        Set(ByVal value As String)
            Me.c_ConnectionString = value
        End Set
    End Property


#End Region

#Region "Metodos"

    Public Function ObtenerCamposZaltano() As CamposZaltano
        Try

            If Me.ConnectionString IsNot Nothing Then
                Dim bd As New clsSQL(Me.ConnectionString)
                ' Doubling single quotes keeps the folder number inside one SQL string literal
                ' passed to the stored procedure.
                bd.EjecutarQuery("sp_getcaratula_basico '" & Replace(Me.NroCarpeta, "'", "''") & "'")

                Dim c As New CamposZaltano

                ' Only the first row is used. An empty result yields Nothing, as does a missing
                ' connection string or any exception.
                If bd.DataSet.Tables(0).Rows.Count > 0 Then

                    If Not IsDBNull(bd.DataSet.Tables(0).Rows(0)("interno")) Then c.Interno = bd.DataSet.Tables(0).Rows(0)("interno")

                    If Not IsDBNull(bd.DataSet.Tables(0).Rows(0)("clienteNombre")) Then c.ClienteNombre = bd.DataSet.Tables(0).Rows(0)("clienteNombre")

                    If Not IsDBNull(bd.DataSet.Tables(0).Rows(0)("identificador_externo")) Then c.IdentificadorExterno = bd.DataSet.Tables(0).Rows(0)("identificador_externo")

                    If Not IsDBNull(bd.DataSet.Tables(0).Rows(0)("vendedorcomprador")) Then c.Proveedor = bd.DataSet.Tables(0).Rows(0)("vendedorcomprador")

                    ' Built from numbers without zero padding in day/month/year order, so
                    ' one-digit days and months appear as a single digit.
                    c.FechaInicioOperacion = System.DateTime.Now.Day & "/" & System.DateTime.Now.Month & "/" & System.DateTime.Now.Year

                    Return c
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

    Public Sub ChequearSubRegimen()
        Try
            If Me.ConnectionString IsNot Nothing Then
                Dim bd As New clsSQL(Me.ConnectionString)
                bd.EjecutarQuery("select CSTAIMPEXP from sta where id = '" & Replace(Me.Subregimen, "'", "''") & "'")
                ' Rows(0) throws when no sta row has this id. The catch below then shows the error
                ' and leaves EsImportacion at its previous value.
                Dim Valor As String = Trim(bd.DataSet.Tables(0).Rows(0)(0))
                ' Only a trimmed value of exactly "I" counts as import. Any other value, such as
                ' "E" or an empty string, selects export.
                If Valor = "I" Then
                    Me.EsImportacion = True
                Else
                    Me.EsImportacion = False
                End If
            End If
        Catch ex As Exception
            MsgBox("Funcion: ChequearSubRegimen() - " & ex.Message)
        End Try
    End Sub

#End Region


End Class
