''' <summary>
''' Application-specific exception that carries only a message string.
''' </summary>
Public Class AppException
    Inherits ApplicationException
    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub
End Class
