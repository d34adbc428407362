' SKELETON: issue 8.
Public Class GoToLineDialog
    Inherits Dena.Snow
    Public Sub New(ByVal box As Dasyn.Dabox)
    End Sub
End Class
