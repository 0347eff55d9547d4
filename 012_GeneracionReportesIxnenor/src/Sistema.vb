' Keeps one lazily created shared object that holds the run's folder number, subregime, import
' flag and connection string. Its methods query the database through clsSQL. ChequearSubRegimen
' sets the import flag from the sta table. ObtenerCamposZaltano builds a CamposZaltano from two
' stored procedures keyed by the folder number, and ActualizarMercaderia writes merchandise text
' back to Caratula. ConnectionString must be set before any of these is called. Errors are
' reported in a message box and are not rethrown.
Imports System
Imports System.Data
Imports BaseDatos

Public Class Sistema

    Private Shared Instancia As Sistema
    Private c_NroCarpeta As String
    Private c_Subregimen As String
    Private c_EsImportacion As Boolean
    Private c_ConnectionString As String

    Public Shared Function getInstancia() As Sistema

        ' The object is created on the first call, and every later call returns that same object,
        ' so values set once are seen by every caller.
        If Instancia Is Nothing Then
            Instancia = New Sistema()
        End If
        Return Instancia

    End Function

    Public Property NroCarpeta() As String
        Get
            Return c_NroCarpeta
        End Get
        Set(ByVal Value As String)
            c_NroCarpeta = Value
        End Set
    End Property

    Public Property Subregimen() As String
        Get
            Return c_Subregimen
        End Get
        Set(ByVal Value As String)
            c_Subregimen = Value
        End Set
    End Property

    Public Property EsImportacion() As Boolean
        Get
            Return c_EsImportacion
        End Get
        Set(ByVal Value As Boolean)
            c_EsImportacion = Value
        End Set
    End Property

    Public Property ConnectionString() As String
        Get
            Return c_ConnectionString
        End Get
        Set(ByVal Value As String)
            c_ConnectionString = Value
        End Set
    End Property

    Function ObtenerCamposZaltano() As CamposZaltano
        Try
            ' With no connection string the method returns Nothing and does not query.
            If Not ConnectionString Is Nothing Then

                Dim SQL As clsSQL
                Dim Strsql As String
                'consulta de captura
                SQL = New clsSQL(ConnectionString)
                ' Single quotes are doubled so the value stays inside the SQL literal; for example
                ' O'X is sent as 'O''X'.
                Strsql = "sp_getcaratula_basico '" & Replace(NroCarpeta, "'", "''") & "'"
                SQL.EjecutarQuery(Strsql)

                Dim Campos As CamposZaltano
                Dim Registro As DataRow
                Campos = New CamposZaltano()
                ' Only the first row of the result is read; an empty result returns Nothing.
                If SQL.DataSet.Tables(0).Rows.Count > 0 Then

                    'Numero de Interno
                    If Not IsDBNull(SQL.DataSet.Tables(0).Rows(0)("interno")) Then
                        Campos.Interno = SQL.DataSet.Tables(0).Rows(0)("interno")
                    End If

                    'Cliente Nombre
                    If Not IsDBNull(SQL.DataSet.Tables(0).Rows(0)("clienteNombre")) Then
                        Campos.ClienteNombre = SQL.DataSet.Tables(0).Rows(0)("clienteNombre")
                    End If

                    'Identificador Externo
                    If Not IsDBNull(SQL.DataSet.Tables(0).Rows(0)("identificador_externo")) Then
                        Campos.IdentificadorExterno = SQL.DataSet.Tables(0).Rows(0)("identificador_externo")
                    End If

                    'Fob Divisas
                    If Not IsDBNull(SQL.DataSet.Tables(0).Rows(0)("fobdivisas")) Then
                        Campos.FobDivisas = SQL.DataSet.Tables(0).Rows(0)("fobdivisas")
                    End If

                    'Vendedor Comprador
                    If Not IsDBNull(SQL.DataSet.Tables(0).Rows(0)("vendedorcomprador")) Then
                        Campos.Proveedor = SQL.DataSet.Tables(0).Rows(0)("vendedorcomprador")
                    End If

                    'Descripcion Mercaderia
                    Campos.DescripcionMercaderia = ""
                    If Not IsDBNull(SQL.DataSet.Tables(0).Rows(0)("TieneDescripcionMercaderia")) Then
                        Campos.TieneDescripcionMercaderia = SQL.DataSet.Tables(0).Rows(0)("TieneDescripcionMercaderia")
                        If Campos.TieneDescripcionMercaderia = "S" Then
                            If Not IsDBNull(SQL.DataSet.Tables(0).Rows(0)("DescripcionMercaderia")) Then
                                Campos.DescripcionMercaderia = SQL.DataSet.Tables(0).Rows(0)("DescripcionMercaderia")
                            End If
                        End If
                    End If


                    'consulta de Factura
                    SQL.EjecutarQuery("sp_getFactura_Basico '" & Replace(NroCarpeta, "'", "''") & "'")
                    ' i counts non-null invoice rows, and only the first two (i = 0 and 1) are
                    ' kept, joined by a comma; rows A, B, C give "A,B".
                    Dim i As Integer = 0
                    Campos.Factura = ""
                    If SQL.DataSet.Tables(0).Rows.Count > 0 Then
                        For Each Registro In SQL.DataSet.Tables(0).Rows
                            If Not IsDBNull(Registro("factura")) Then
                            If i <= 1 Then
                                If Campos.Factura.Trim = "" Then
                                    Campos.Factura = Registro("factura")
                                Else
                                    Campos.Factura &= "," & Registro("factura")
                                End If
                            End If
                            i = i + 1
                            End If
                        Next Registro
                    End If
                    ' Campos is returned even when the invoice query finds no rows, with Factura
                    ' left as "".
                    Return Campos
                Else
                    Return Nothing
                End If
            Else
                Return Nothing
            End If
        Catch ex As Exception
            ' Any failure ends in Nothing, the same result as a missing record, so callers cannot
            ' tell the two apart.
            MsgBox("Funcion: ObtenerCamposZaltano() - " & ex.Message)
            Return Nothing
        End Try
    End Function

    Sub ChequearSubRegimen()
        Try
            If Not ConnectionString Is Nothing Then
                Dim SQL As clsSQL
                Dim Strsql As String
                SQL = New clsSQL(ConnectionString)
                ' The trimmed value "I" marks import, and any other value marks export.
                Strsql = "select CSTAIMPEXP from sta where id = '" & Replace(Subregimen, "'", "''") & "'"
                SQL.EjecutarQuery(Strsql)
                ' When no sta row matches, Rows(0) throws and the Catch runs, so EsImportacion
                ' keeps its earlier value, which is False on a new instance.
                If Trim(SQL.DataSet.Tables(0).Rows(0).Item(0)) = "I" Then
                    Me.EsImportacion = True
                Else
                    Me.EsImportacion = False
                End If
            End If

        Catch ex As Exception
            MsgBox("Funcion: ChequearSubRegimen() - " & ex.Message)
        End Try

    End Sub

    Sub ActualizarMercaderia(ByVal Interno As String, ByVal Mercaderia As String)
        Try
            ' The connection string is not checked here; a missing one surfaces through the Catch.
            Dim SQL As New clsSQL(ConnectionString)
            SQL.EjecutarQuery("Update Caratula set MercaderiaImpresionCaratula = '" & Replace(Mercaderia, "'", "''") & "' where Interno = '" & Replace(Interno, "'", "''") & "'")

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
