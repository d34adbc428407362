''' <summary>
''' A fresh window opens on an untitled tab, named in its title.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub MainStartsOnANewFileTab()
        Dim m = OpenMain()
        Try
            Assert.Equal("New File - Caditor '09 Daylight", m.Text)
        Finally
            m.Dispose()
        End Try
    End Sub
End Class
