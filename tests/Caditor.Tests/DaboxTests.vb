''' <summary>
''' Exercises the syntax box through the main window: colouring from a C# sheet, autocomplete, the
''' undo step limit, and InsertTextAsRtf. Sheet opens Main with cad.ini settings under "dasyn" that
''' turn on colouring, highlighting and autocomplete, choose CSharp, give the key, comm, num and str
''' values, and make keywords bold. ColourAt reads one character's colour by selecting it, which
''' replaces the caller's selection. The colouring test ends by writing use=no to cad.ini and
''' calling Daref, so the same box loses its colours.
''' </summary>
Public Class DaboxTests
    Private Shared Function Sheet() As Caditor.Main
        ' Arguments are read in groups of three: section, key, value.
        Return OpenMain("dasyn", "use", "yes", "dasyn", "lang", "CSharp", "dasyn", "usesyn", "yes", "dasyn", "useaut", "yes", "dasyn", "key", "1", "dasyn", "comm", "2", "dasyn", "num", "4", "dasyn", "str", "5", "dasyn", "keybold", "yes")
    End Function

    Private Shared Function ColourAt(ByVal box As Dasyn.Dabox, ByVal at As Integer) As Color
        box.Select(at, 1)
        ' Selecting exactly one character makes SelectionColor report that character's colour
        ' alone.
        Return box.SelectionColor
    End Function

    <Fact>
    Public Sub TheSheetColoursKeywordsCommentsNumbersAndStringsAndOffLeavesThemPlain()
        Dim m = Sheet()
        Try
            Dim b As Dasyn.Dabox = m.Box
            b.Text = "int x = 42; s = ""if""; // if" & vbLf & "/* a" & vbLf & "b */" & vbLf & "* c" & vbLf & "d */ return"
            Dim t As String = b.Text
            Assert.Equal(Color.Blue.ToArgb(), ColourAt(b, 0).ToArgb())
            Assert.True(b.SelectionFont.Bold)
            ' Offset 4 is the identifier x after "int ".
            Assert.Equal(Color.Black.ToArgb(), ColourAt(b, 4).ToArgb())
            Assert.Equal(Color.Purple.ToArgb(), ColourAt(b, t.IndexOf("42")).ToArgb())
            ' A keyword inside a string or a comment takes their colour.
            Assert.Equal(Color.Maroon.ToArgb(), ColourAt(b, t.IndexOf("if")).ToArgb())
            ' IndexOf finds the "if" in the string and LastIndexOf finds the one in the line
            ' comment.
            Assert.Equal(Color.Green.ToArgb(), ColourAt(b, t.LastIndexOf("if")).ToArgb())
            Assert.Equal(Color.Green.ToArgb(), ColourAt(b, t.IndexOf("b */")).ToArgb())
            Assert.Equal(Color.Black.ToArgb(), ColourAt(b, t.IndexOf("d */")).ToArgb())
            ' An opening typed colours the lines after it up to its closing.
            b.Select(t.IndexOf("* c"), 0)
            b.SelectedText = "/"
            Assert.Equal(Color.Green.ToArgb(), ColourAt(b, t.IndexOf("d */") + 1).ToArgb())
            Assert.Equal(Color.Blue.ToArgb(), ColourAt(b, t.IndexOf("return") + 1).ToArgb())
            Call New Caditor.IniFile(Path.Combine(Application.StartupPath, "cad.ini")).IniWrite("dasyn", "use", "no")
            CallPrivate(m, "Daref")
            Assert.Equal(Color.Black.ToArgb(), ColourAt(b, 0).ToArgb())
            Assert.False(b.SelectionFont.Bold)
        Finally
            m.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub AutoCompleteOffersTheSheetsWordsWhileTyping()
        Dim m = Sheet()
        Try
            ' completeList is a private ListBox of the Dabox itself.
            Dim list As ListBox = GetPrivate(m.Box, "completeList")
            m.Box.Text = "x "
            m.Box.Select(2, 0)
            ' Letters go in one at a time through SelectedText, as typing would; after "wh" the
            ' only word offered is "while".
            m.Box.SelectedText = "w"
            m.Box.SelectedText = "h"
            Assert.True(list.Visible)
            Assert.Equal({"while"}, list.Items.Cast(Of String)())
            ' OnKeyDown is called directly with Enter, which puts the offered word in place of the
            ' typed "wh".
            CallPrivate(m.Box, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            Assert.Equal("x while", m.Box.Text)
            Assert.False(list.Visible)
            m.Box.SelectedText = "q"
            Assert.False(list.Visible)
        Finally
            m.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub UndoAndRedoStepOverAtMostTheStepLimit()
        Dim m = OpenMain()
        Try
            m.Box.Text = ""
            ' Twelve single-character insertions.
            For Each c As Char In "abcdefghijkl"
                m.Box.SelectedText = c
            Next
            ' Twelve undos are asked for but only ten take effect, leaving "ab" out of
            ' "abcdefghijkl", so the step limit here is ten.
            For n As Integer = 1 To 12
                CallPrivate(m, "Undo", Nothing, Nothing)
            Next
            Assert.Equal("ab", m.Box.Text)
            CallPrivate(m, "Redo", Nothing, Nothing)
            Assert.Equal("abc", m.Box.Text)
            ' A new edit drops what could be redone.
            m.Box.SelectedText = "z"
            CallPrivate(m, "Redo", Nothing, Nothing)
            Assert.Equal("abcz", m.Box.Text)
        Finally
            m.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub InsertTextAsRtfInsertsOneCharacterAndRefusesBadInput()
        Dim m = OpenMain()
        Try
            m.Box.Text = "ab"
            m.Box.Select(1, 0)
            ' The RTF hex escape "\'e9" inserts é, and the caret stays at 1, before it.
            m.Box.InsertTextAsRtf("\'e9")
            Assert.Equal("aéb", m.Box.Text)
            Assert.Equal(1, m.Box.SelectionStart)
            ' An escape with non-hex digits and an escape cut short both throw.
            Assert.ThrowsAny(Of Exception)(Sub() m.Box.InsertTextAsRtf("\'zz"))
            Assert.ThrowsAny(Of Exception)(Sub() m.Box.InsertTextAsRtf("\'"))
        Finally
            m.Dispose()
        End Try
    End Sub
End Class
