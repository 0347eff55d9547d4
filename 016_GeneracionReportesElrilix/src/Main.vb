' Holds the report-generation entry function; its empty body returns Integer's default, zero.
Imports Microsoft.Reporting.WinForms
Module Main
    Public Function GeneracionReportesElrilix(ByVal CmdArgs As String()) As Integer

    End Function
End Module
