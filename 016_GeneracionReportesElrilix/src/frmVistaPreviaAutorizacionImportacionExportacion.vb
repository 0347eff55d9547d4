''' <summary>
''' Layout and the embedded report definition come entirely from the designer partial.
''' </summary>
Public Class frmVistaPreviaAutorizacionImportacionExportacion

End Class
