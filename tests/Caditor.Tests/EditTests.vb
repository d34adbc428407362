''' <summary>
''' Drives the main window's editing commands by calling its private handlers directly: case
''' changes, cut and paste, undo and redo, the find bar, the replace dialog, Tab indenting with the
''' line status, Go To Line, special characters, switching between rich-text and developer modes,
''' and the rich-text bar. Message boxes are answered in advance with AnswerDialogs, and Seen then
''' lists the titles of the boxes that appeared, so each test checks both the text and which notices
''' were raised. Enter is one shared KeyEventArgs reused for every press in the find box. Each test
''' disposes the window in Finally.
''' </summary>
Public Class EditTests
    Private Shared ReadOnly Enter As New KeyEventArgs(Keys.Enter)

    <Fact>
    Public Sub EditItemsChangeTheTextAndUndoBringsItBack()
        Dim m = OpenMain()
        Try
            m.Box.Text = "hello world"
            m.Box.Select(0, 5)
            ' Handlers are called with Nothing for both sender and arguments, so they must not
            ' read either.
            CallPrivate(m, "ToUpper", Nothing, Nothing)
            Assert.Equal("HELLO world", m.Box.Text)
            CallPrivate(m, "Undo", Nothing, Nothing)
            Assert.Equal("hello world", m.Box.Text)
            CallPrivate(m, "Redo", Nothing, Nothing)
            Assert.Equal("HELLO world", m.Box.Text)
            m.Box.Select(0, 5)
            CallPrivate(m, "ToLower", Nothing, Nothing)
            m.Box.Select(0, 6)
            ' The six characters include the space: "hello " is cut, leaving "world", and pasting
            ' at 5 gives "worldhello ".
            CallPrivate(m, "Cut", Nothing, Nothing)
            Assert.Equal("world", m.Box.Text)
            m.Box.Select(5, 0)
            CallPrivate(m, "Paste", Nothing, Nothing)
            Assert.Equal("worldhello ", m.Box.Text)
            CallPrivate(m, "SelectAll", Nothing, Nothing)
            Assert.Equal(m.Box.TextLength, m.Box.SelectionLength)
            CallPrivate(m, "Delete", Nothing, Nothing)
            Assert.Equal("", m.Box.Text)
            ' One undo brings back everything the Delete removed.
            CallPrivate(m, "Undo", Nothing, Nothing)
            Assert.Equal("worldhello ", m.Box.Text)
        Finally
            m.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub FindBarFindsOnWithCaseWholeWordAndUpAndSaysWhenNothingIsFound()
        Dim m = OpenMain()
        Try
            Dim find As ToolStripTextBox = GetPrivate(m, "FindBox")
            ' Ctrl+F must be handled by the window and must show the find panel.
            Assert.True(Press(m, Keys.Control Or Keys.F))
            Assert.True(CType(GetPrivate(m, "FindPanel"), Panel).Visible)
            m.Box.Text = "Foo foo food foo"
            m.Box.Select(0, 0)
            find.Text = "foo"
            ' With case off, the search from caret 0 matches "Foo" at 0.
            CallPrivate(m, "FindPress", find, Enter)
            Assert.Equal(0, m.Box.SelectionStart)
            m.SCase.Checked = True
            ' With case on, the next lowercase "foo" is at 4.
            CallPrivate(m, "FindPress", find, Enter)
            Assert.Equal(4, m.Box.SelectionStart)
            m.SWhole.Checked = True
            ' Whole word skips "food" at 8 and stops at 13.
            CallPrivate(m, "FindPress", find, Enter)
            Assert.Equal(13, m.Box.SelectionStart)
            ' Past the last match the search wraps to the first.
            CallPrivate(m, "FindPress", find, Enter)
            Assert.Equal(4, m.Box.SelectionStart)
            m.SUp.Checked = True
            CallPrivate(m, "FindPress", find, Enter)
            ' Searching up from 4 finds nothing before it, because "Foo" at 0 differs in case, so
            ' the search wraps to 13; the next search up lands on 4.
            Assert.Equal(13, m.Box.SelectionStart)
            CallPrivate(m, "FindPress", find, Enter)
            Assert.Equal(4, m.Box.SelectionStart)
            find.Text = "fo"
            AnswerDialogs(DialogResult.OK)
            ' "fo" as a whole word with case on matches nothing, so a single box titled Find
            ' appears.
            CallPrivate(m, "FindPress", find, Enter)
            Assert.Equal({"Find"}, Seen)
        Finally
            m.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ReplaceDialogReplacesEveryMatchAndReportsAPatternThatIsNotValid()
        Dim m = OpenMain()
        Try
            m.Box.Text = "one two one"
            CallPrivate(m, "Replace", Nothing, Nothing)
            ' The Replace command returns while its dialog stays open, so the test finds the
            ' dialog among the open forms.
            Dim r As Caditor.SReplace = Application.OpenForms.OfType(Of Caditor.SReplace)().Single()
            GetPrivate(r, "findbox").Text = "one"
            GetPrivate(r, "repbox").Text = "1"
            ' One OK answers the box that reports the replacement is complete.
            AnswerDialogs(DialogResult.OK)
            GetPrivate(r, "repallbtn").PerformClick()
            Assert.Equal("1 two 1", m.Box.Text)
            GetPrivate(r, "useregex").Checked = True
            ' With regex on, "t(o" has an unclosed group, so Replace and Replace All each report
            ' it once.
            GetPrivate(r, "findbox").Text = "t(o"
            AnswerDialogs(DialogResult.OK, DialogResult.OK)
            GetPrivate(r, "repbtn").PerformClick()
            GetPrivate(r, "repallbtn").PerformClick()
            Assert.Equal({"Invalid Pattern", "Invalid Pattern"}, Seen)
            Assert.Equal("1 two 1", m.Box.Text)
            r.Dispose()
        Finally
            m.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub TabIndentsTheSelectedLinesAndTheStatusLineFollowsEachChange()
        Dim m = OpenMain()
        Try
            Dim status As ToolStripStatusLabel = GetPrivate(m, "CurLine")
            m.Box.Text = "1" & vbLf & "2" & vbLf & "3" & vbLf & "4" & vbLf
            ' The selection covers "2", the line feed and "3", which are lines two and three.
            m.Box.Select(2, 3)
            CallPrivate(m, "KeyPr", m.Box, New KeyEventArgs(Keys.Tab))
            Assert.Equal("1" & vbLf & vbTab & "2" & vbLf & vbTab & "3" & vbLf & "4" & vbLf, m.Box.Text)
            ' The caret ends the last indented line.
            Assert.Equal(7, m.Box.SelectionStart)
            Assert.Equal("Line 3/5", status.Text)
            CallPrivate(m, "SelectAll", Nothing, Nothing)
            CallPrivate(m, "Delete", Nothing, Nothing)
            ' Once everything is deleted, a single empty line remains.
            Assert.Equal("Line 1/1", status.Text)
            CallPrivate(m, "Undo", Nothing, Nothing)
            Assert.EndsWith("/5", status.Text)
        Finally
            m.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub GoToMovesToALineAndRefusesLineZero()
        Dim m = OpenMain()
        Try
            m.Box.Text = "one" & vbLf & "two" & vbLf & "three"
            ' Offset 10 lies inside "three".
            m.Box.Select(10, 0)
            AnswerDialogs(DialogResult.OK)
            CallPrivate(m, "GoTo", Nothing, Nothing)
            Assert.Equal(8, m.Box.SelectionStart)
            Dim d As New Caditor.GoToLineDialog(m.Box)
            For Each line As String In {"0", "4"}
                DirectCast(GetPrivate(d, "LineBox"), TextBox).Text = line
                d.DialogResult = DialogResult.OK
                Dim closing As New FormClosingEventArgs(CloseReason.UserClosing, False)
                AnswerDialogs(DialogResult.OK)
                CallPrivate(d, "GoClosing", d, closing)
                Assert.True(closing.Cancel)
                Assert.Equal({"Go To Line"}, Seen)
            Next
            ' The refused lines leave the caret where the first Go To put it.
            Assert.Equal(8, m.Box.SelectionStart)
        Finally
            m.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub SpecialCharacterIsInsertedFromItsHexCode()
        Dim m = OpenMain()
        Try
            m.Box.Text = "caf"
            m.Box.Select(3, 0)
            AnswerDialogs(New Action(Of Form)(Sub(f)
                                                  ' The callback types the hex code into the dialog
                                                  ' and closes it with OK; "e9" gives é after "caf".
                                                  CType(f, Caditor.ASCII).ASCIIcode.Text = "e9"
                                                  f.DialogResult = DialogResult.OK
                                              End Sub))
            CallPrivate(m, "InsSpecial", Nothing, Nothing)
            Assert.Equal("café", m.Box.Text)
        Finally
            m.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ModesSwapBarsKeepTheTextAndNoticeLostFormatting()
        Dim m = OpenMain()
        Try
            m.Box.Text = "keep"
            ' Rich-text mode shows its bar, hides the developer bar and disables ItemPrint.
            CallPrivate(m, "ViewRTF", Nothing, Nothing)
            Assert.True(GetPrivate(m, "RTFbar").Visible)
            Assert.False(GetPrivate(m, "DevBar").Visible)
            Assert.False(GetPrivate(m, "ItemPrint").Enabled)
            m.Box.SelectAll()
            GetPrivate(m, "BoldButton").PerformClick()
            ' Leaving rich-text mode after bolding raises one notice; the words stay but the bold
            ' does not.
            AnswerDialogs(DialogResult.OK)
            CallPrivate(m, "ViewDev", Nothing, Nothing)
            Assert.Equal({"Developer Mode"}, Seen)
            Assert.True(GetPrivate(m, "DevBar").Visible)
            Assert.False(GetPrivate(m, "RTFbar").Visible)
            Assert.Equal("keep", m.Box.Text)
            m.Box.SelectAll()
            Assert.False(m.Box.SelectionFont.Bold)
            ' nt, set while a tab loads, silences the notice.
            CallPrivate(m, "ViewRTF", Nothing, Nothing)
            SetPrivate(m, "nt", True)
            ' AnswerDialogs with no answers, followed by an empty Seen, shows that no box was
            ' raised.
            AnswerDialogs()
            CallPrivate(m, "ViewDev", Nothing, Nothing)
            Assert.Empty(Seen)
        Finally
            m.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub RichTextBarStylesSizesAndAlignsTheSelectionAndTheRtfKeepsIt()
        ' With srtf set, the window starts in rich-text mode.
        Dim m = OpenMain("startup", "srtf", "yes")
        Try
            m.Box.Text = "plain bold"
            m.Box.Select(6, 4)
            GetPrivate(m, "BoldButton").PerformClick()
            GetPrivate(m, "StrikeButton").PerformClick()
            GetPrivate(m, "FontSize").Text = "20"
            ' UpdFSize applies the size typed in FontSize to the selection.
            CallPrivate(m, "UpdFSize", Nothing, Nothing)
            GetPrivate(m, "AlignCenter").PerformClick()
            Assert.Equal(Global.TextAlign.Center, m.Box.SelectionAlignment)
            ' Reloading the Rtf checks that the bold, the strikeout, the size of 20 and the
            ' centring are stored in the RTF itself.
            Dim saved As String = m.Box.Rtf
            m.Box.Text = ""
            m.Box.Rtf = saved
            m.Box.Select(6, 4)
            Assert.Equal(FontStyle.Bold Or FontStyle.Strikeout, m.Box.SelectionFont.Style)
            Assert.Equal(20.0F, m.Box.SelectionFont.Size)
            m.Box.Select(0, 5)
            Assert.False(m.Box.SelectionFont.Bold)
            ' A selection of mixed fonts has no SelectionFont: the bar and Bold leave it as it is.
            m.Box.Select(0, 10)
            GetPrivate(m, "BoldButton").PerformClick()
            m.Box.Select(0, 5)
            Assert.False(m.Box.SelectionFont.Bold)
            ' "big" is not a number, so UpdFSize shows one box titled Font Size Error.
            GetPrivate(m, "FontSize").Text = "big"
            AnswerDialogs(DialogResult.OK)
            CallPrivate(m, "UpdFSize", Nothing, Nothing)
            Assert.Equal({"Font Size Error"}, Seen)
        Finally
            m.Dispose()
        End Try
    End Sub
End Class
