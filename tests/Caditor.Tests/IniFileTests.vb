''' <summary>
''' Works one temporary INI file through writes and reads. A key that is absent, or a file that is
''' missing, reads as empty. Rewriting a key replaces its line, and a value holding '=' survives.
''' Section and key names match regardless of case, and each entry adds one line feed.
''' </summary>
Public Class IniFileTests
    <Fact>
    Public Sub WriteThenReadKeepsOtherLinesAndFavCount()
        Dim p As String = Path.GetTempFileName()
        File.WriteAllText(p, "[Fav]")
        Dim ini As New Caditor.IniFile(p)
        Assert.Equal("", ini.IniRead("Fav", "f1"))
        ini.IniWrite("Fav", "f1", "a.txt")
        ini.IniWrite("Fav", "f2", "b=c.txt")
        ' CheckFavs reads entries f1 to f(lines-1) from the count of line feeds.
        Assert.Equal(3, File.ReadAllText(p).Split(ControlChars.Lf).Length - 1)
        ini.IniWrite("other", "k", "v")
        ini.IniWrite("Fav", "f1", "d.txt")
        Assert.Equal("d.txt", ini.IniRead("fav", "F1"))
        Assert.Equal("b=c.txt", ini.IniRead("Fav", "f2"))
        Assert.Equal("v", ini.IniRead("other", "k"))
        Assert.Equal("", New Caditor.IniFile(p & ".missing").IniRead("Fav", "f1"))
    End Sub
End Class
