' SKELETON: issue 8.
Public Class ASCII
    Inherits Dena.Snow
    Public ASCIIcode As New TextBox
End Class
