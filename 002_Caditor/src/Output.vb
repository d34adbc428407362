' SKELETON: issue 9.
Public Class Output
    Inherits Dena.Snow
    Public Sub New(ByVal text As String)
    End Sub
End Class
