Imports System.Data
Imports BaseDatos

''' <summary>
''' Single shared instance holding the folder number and the connection string.
''' </summary>
Public Class Sistema

    Private Shared Instancia As Sistema

    Public Shared Function getInstancia() As Sistema
        If Instancia Is Nothing Then
            Instancia = New Sistema()
        End If
        Return Instancia
    End Function

    Public Property NroCarpeta As String
    Public Property ConnectionString As String

    ''' <summary>
    ''' Reads the folder's cover sheet and all its invoices. Returns Nothing without a connection
    ''' string, with no cover-sheet row, or on any error after showing it.
    ''' </summary>
    Function ObtenerCamposZaltano() As Entidades.CamposZaltano
        Try
            If ConnectionString Is Nothing Then Return Nothing
            Dim SQL As New clsSQL(ConnectionString)
            SQL.EjecutarQuery("sp_getcaratula_basico '" & Replace(NroCarpeta, "'", "''") & "'")
            If SQL.DataSet.Tables(0).Rows.Count = 0 Then Return Nothing

            Dim Registro As DataRow = SQL.DataSet.Tables(0).Rows(0)
            Dim Campos As New Entidades.CamposZaltano()
            If Not IsDBNull(Registro("clienteNombre")) Then Campos.ClienteNombre = Registro("clienteNombre")
            If Not IsDBNull(Registro("vendedorcomprador")) Then Campos.VendedorComprador = Registro("vendedorcomprador")
            If Not IsDBNull(Registro("fobdivisas")) Then Campos.FobDivisas = Registro("fobdivisas")
            ' Day/month/year of today, as the other report programs fill the start date.
            Campos.FechaInicioOperacion = Now.Day & "/" & Now.Month & "/" & Now.Year

            SQL.EjecutarQuery("sp_getFactura_Basico '" & Replace(NroCarpeta, "'", "''") & "'")
            Campos.Facturas = New List(Of String)
            For Each Factura As DataRow In SQL.DataSet.Tables(0).Rows
                If Not IsDBNull(Factura("factura")) Then Campos.Facturas.Add(Factura("factura"))
            Next
            Return Campos
        Catch ex As Exception
            MsgBox("Funcion: ObtenerCamposZaltano() - " & ex.Message)
            Return Nothing
        End Try
    End Function
End Class
