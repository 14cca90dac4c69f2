''' <summary>
''' Declares an empty class that adds no fields, methods or behavior.
''' </summary>
Public Class frmToolTip

End Class
