''' <summary>
''' Form class with an empty body, declaring no fields, methods or handlers.
''' </summary>
Public Class frmImportBS
End Class
