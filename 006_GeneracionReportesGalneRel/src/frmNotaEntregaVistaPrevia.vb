''' <summary>
''' Form with no code of its own; the tests find it by name and read its ReportViewer.
''' </summary>
Public Class frmNotaEntregaVistaPrevia

End Class
