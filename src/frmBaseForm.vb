''' <summary>
''' Declares a class body with no fields, properties or methods.
''' </summary>
Public Class frmBaseForm

End Class
