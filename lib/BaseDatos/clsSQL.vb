Imports System.Data
Imports System.Data.SqlClient

''' <summary>
''' Runs SQL text on SQL Server; DataSet holds the result of the last query (Tables(0) exists even
''' without rows).
''' </summary>
Public Class clsSQL
    Private ReadOnly c_ConnectionString As String
    Private c_DataSet As DataSet

    Public Sub New(ByVal ConnectionString As String)
        c_ConnectionString = ConnectionString
    End Sub

    Public ReadOnly Property DataSet() As DataSet
        Get
            Return c_DataSet
        End Get
    End Property

    Public Sub EjecutarQuery(ByVal Sql As String)
        Using Conexion As New SqlConnection(c_ConnectionString), Adaptador As New SqlDataAdapter(Sql, Conexion)
            Dim Resultado As New DataSet()
            Adaptador.Fill(Resultado)
            If Resultado.Tables.Count = 0 Then Resultado.Tables.Add()
            c_DataSet = Resultado
        End Using
    End Sub
End Class
