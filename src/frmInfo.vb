''' <summary>
''' Declares frmInfo with no fields, methods or event handlers of its own.
''' </summary>
Public Class frmInfo

End Class
