Imports System.Drawing.Printing

Public Class FilesTests
    ''' <summary>
    ''' Each test gets its own file in the temp folder, named by a new GUID so that runs never share
    ''' a path. The text is already written to it.
    ''' </summary>
    Private Shared Function TempFile(ByVal text As String) As String
        Dim p As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".txt")
        File.WriteAllText(p, text)
        Return p
    End Function

    <Fact>
    Public Sub OpenedFilesKeepTheirTabsAndReopenReadsAgain()
        ' Plain text that RTF would spoil: line breaks, braces and a backslash.
        Dim aText As String = "alpha {1}" & vbLf & "\par b"
        Dim a As String = TempFile(aText), b As String = TempFile("beta")
        Dim m = OpenMain()
        Try
            Dim tabs As TabControl = GetPrivate(m, "MainTabs")
            ' A fresh window starts on a New File tab. Closing all first means the count below
            ' covers just the two opened files.
            CallPrivate(m, "CloseAll", Nothing, Nothing)
            CallPrivate(m, "OpenFile", a)
            CallPrivate(m, "OpenFile", b)
            Assert.Equal(2, tabs.TabCount)
            ' The title follows the selected tab, which is the file opened last.
            Assert.Equal(Path.GetFileName(b) & " - Caditor '09 Daylight", m.Text)
            m.Box.AppendText("!")
            ' Any edit adds a star to the title until the file is saved again.
            Assert.EndsWith("* - Caditor '09 Daylight", m.Text)
            tabs.SelectedIndex = 0
            ' Switching back shows a's text exactly as written. Loading kept the braces, the
            ' backslash and the bare LF as plain text.
            Assert.Equal(aText, m.Box.Text)
            Assert.Equal(Path.GetFileName(a) & " - Caditor '09 Daylight", m.Text)
            tabs.SelectedIndex = 1
            ' Each tab keeps its own unsaved edit across a switch.
            Assert.Equal("beta!", m.Box.Text)
            File.WriteAllText(b, "gamma")
            CallPrivate(m, "Reopen", Nothing, Nothing)
            Assert.Equal(2, tabs.TabCount)
            ' Reopen reads the current file from disk again in the same tab, so the edit is
            ' dropped.
            Assert.Equal("gamma", m.Box.Text)
            ' Reopen put b first again, so the third recent item is a: it opens in a tab of its own.
            CallPrivate(m, "GoTo3", Nothing, Nothing)
            Assert.Equal(3, tabs.TabCount)
            Assert.Equal(aText, m.Box.Text)
            AnswerDialogs(DialogResult.OK)
            ' A path that doesn't exist raises one error box, answered OK, and adds no tab.
            CallPrivate(m, "OpenFile", a & ".missing")
            Assert.Equal({"Open File Error"}, Seen)
            Assert.Equal(3, tabs.TabCount)
        Finally
            m.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub SaveWritesTheChosenEncodingAndLineEnds()
        Dim p As String = TempFile("")
        Dim m = OpenMain()
        Try
            CallPrivate(m, "OpenFile", p)
            m.Box.Text = "a" & vbLf & "b"
            ' The Unicode choice applies to the next save of the current file.
            CallPrivate(m, "MakeUnicode", Nothing, Nothing)
            CallPrivate(m, "SaveFile", Nothing, Nothing)
            ' The bytes are compared whole, so the encoding's preamble and the form of each line
            ' end both count.
            Assert.Equal(New Byte() {&HFF, &HFE, 97, 0, 13, 0, 10, 0, 98, 0}, File.ReadAllBytes(p))
            ' Saving clears the star from the title.
            Assert.Equal(Path.GetFileName(p) & " - Caditor '09 Daylight", m.Text)
            Dim cr As ToolStripMenuItem = GetPrivate(m, "LineCR")
            cr.Checked = False
            ' The handler is called directly once the check is cleared, as a click on the item
            ' would leave it.
            CallPrivate(m, "CRclick", Nothing, Nothing)
            CallPrivate(m, "MakeAscii", Nothing, Nothing)
            CallPrivate(m, "SaveFile", Nothing, Nothing)
            ' With CR off and ASCII chosen, the same text saves at one byte per character.
            Assert.Equal(New Byte() {97, 10, 98}, File.ReadAllBytes(p))
        Finally
            m.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ClosingAsksForUnsavedTextAndWritesTheWindowState()
        Dim m = OpenMain()
        Dim tabs As TabControl = GetPrivate(m, "MainTabs")
        ' NewFile adds a second tab beside the one the window started with.
        CallPrivate(m, "NewFile", Nothing, Nothing)
        Assert.Equal(2, tabs.TabCount)
        m.Box.Text = "unsaved"
        ' Cancel at the unsaved-text prompt must leave the tab open.
        AnswerDialogs(DialogResult.Cancel)
        CallPrivate(m, "CloseTab", Nothing, Nothing)
        Assert.Equal(2, tabs.TabCount)
        ' Yes on a file with no path asks for one; cancelling that keeps the tab.
        AnswerDialogs(DialogResult.Yes, DialogResult.Cancel)
        CallPrivate(m, "CloseTab", Nothing, Nothing)
        ' Two windows opened: the prompt and the save dialog.
        Assert.Equal(2, Seen.Count)
        Assert.Equal(2, tabs.TabCount)
        AnswerDialogs(DialogResult.Cancel)
        ' Cancelling the prompt while the window closes keeps the window alive.
        m.Close()
        Assert.False(m.IsDisposed)
        AnswerDialogs(DialogResult.No)
        ' Ctrl+W goes through the window's shortcut handler, which reports it handled. No discards
        ' the text and closes the tab.
        Assert.True(Press(m, Keys.Control Or Keys.W))
        Assert.Equal(1, tabs.TabCount)
        AnswerDialogs()
        ' The tab left has no edits, so closing asks nothing. Closing also writes the window state
        ' and the line-end setting that are read back below.
        m.Close()
        Assert.Empty(Seen)
        Dim ini As New Caditor.IniFile(Path.Combine(Application.StartupPath, "cad.ini"))
        Assert.Equal("Normal", ini.IniRead("startup", "last"))
        Assert.Equal("yes", ini.IniRead("line", "cr"))
    End Sub

    <Fact>
    Public Sub PrintingRunsOverAsManyPagesAsTheTextNeeds()
        Dim m = OpenMain()
        Try
            ' Two hundred short lines joined by LF are too many for one page.
            m.Box.Text = String.Join(vbLf, Enumerable.Range(1, 200).Select(Function(n) "line " & n))
            Dim doc As PrintDocument = GetPrivate(m, "PrintFile")
            ' The preview controller keeps the pages instead of sending them to a printer.
            Dim preview As New PreviewPrintController()
            doc.PrintController = preview
            doc.Print()
            Dim pages As Integer = preview.GetPreviewPageInfo().Length
            Assert.InRange(pages, 3, 10)
            ' A second job must start again from the first line and give the same page count.
            doc.Print()
            Assert.Equal(pages, preview.GetPreviewPageInfo().Length)
        Finally
            m.Dispose()
        End Try
    End Sub
End Class
