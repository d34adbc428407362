Imports System.Text.RegularExpressions

'''<summary>The rich-text bar's four alignments</summary>
Namespace Global
    ''' <summary>
    ''' The values are 1 to 4, so 0 is not a member; SelectionAlignment turns Justify into Left and
    ''' never returns it.
    ''' </summary>
    Public Enum TextAlign
        Left = 1
        Right = 2
        Center = 3
        Justify = 4
    End Enum
End Namespace

'''<summary>The editor box: syntax highlighting from descriptors, auto-complete and its own undo</summary>
Namespace Global.Dasyn
    ''' <summary>
    ''' Recognition only counts for types other than EndOfLine and OpenClose, because GetMatcher
    ''' checks the type first.
    ''' </summary>
    Public Enum DescriptorRecognition
        WholeWord
        StartsWith
        RegEx
    End Enum

    ''' <summary>
    ''' EndOfLine runs from the token to the end of its line, OpenClose runs to CloseToken or to the
    ''' end of the text, and any other type matches as its Recognition says.
    ''' </summary>
    Public Enum DescriptorType
        Inclusive
        EndOfLine
        OpenClose
        Preprocessor
    End Enum

    ''' <summary>
    ''' CloseToken is used only by OpenClose, and a Font of Nothing keeps the box's own font for the
    ''' match.
    ''' </summary>
    Public Class HighlightDescriptor
        Public Recognition As DescriptorRecognition
        Public Token As String
        Public Type As DescriptorType
        Public CloseToken As String
        Public Color As Color
        Public Font As Font
        Public UseForAutoComplete As Boolean
    End Class

    Public Class Dabox
        Inherits RichTextBox
        ''' <summary>
        ''' These characters end a word, both in the highlighting pattern and in the word the
        ''' auto-complete looks at.
        ''' </summary>
        Public Seperators As New List(Of Char)
        ''' <summary>
        ''' The order matters: descriptor k becomes regex group d{k}, and where two descriptors
        ''' match at the same place, the one added first wins.
        ''' </summary>
        Public HighlightDescriptors As New List(Of HighlightDescriptor)
        Public Property EnableAutoCompleteForm As Boolean
        Public Property CaseSensitive As Boolean
        Public Property HighlightColor As Custi.RtfColor
        Public Property TextColor As Custi.RtfColor
        ''' <summary>
        ''' If this is left at 0, each edit adds a step and then drops it at once, so the undo
        ''' history stays empty.
        ''' </summary>
        Public Property MaxUndoRedoSteps As Integer

        ' A step is the text as it was (as RTF), its length and the caret.
        Private Class UndoStep
            ''' <summary>
            ''' Rtf keeps the colours and fonts, so an undo restores the formatting as well as the
            ''' text.
            ''' </summary>
            Public Rtf As String
            Public Length As Integer
            Public Start As Integer
        End Class
        ''' <summary>
        ''' Undo steps are kept in a List rather than a Stack, so the oldest one can be dropped from
        ''' index 0 when the limit is passed.
        ''' </summary>
        Private ReadOnly undoSteps As New List(Of UndoStep)
        Private ReadOnly redoSteps As New Stack(Of UndoStep)
        ''' <summary>
        ''' last is the state after the latest change; the next edit adds it to undoSteps, and an
        ''' undo returns to it.
        ''' </summary>
        Private last As UndoStep
        ''' <summary>
        ''' lastText is the plain text of last, compared with the new text to find the span that
        ''' changed.
        ''' </summary>
        Private lastText As String = ""
        ' busy: the box changes its own text or colours, which is no edit. coloured: the colours are
        ' the highlighter's, not a loaded document's.
        Private busy, loading, coloured, highlight As Boolean
        ''' <summary>
        ''' matcher is cached and built again only when its pattern or case option changes.
        ''' </summary>
        Private matcher As Regex
        ''' <summary>
        ''' The list is sorted, so the tokens it offers appear in alphabetical order.
        ''' </summary>
        Private ReadOnly completeList As New ListBox With {.Visible = False, .Width = 160, .Sorted = True}

        Public Sub New()
            ' Because the list is a child control of the box, the points from
            ' GetPositionFromCharIndex place it directly.
            Controls.Add(completeList)
            AddHandler completeList.Click, Sub() Complete()
            ' The empty text becomes the baseline that the first edit records.
            ClearUndo()
        End Sub

        Public Property EnableHighlighting As Boolean
            Get
                Return highlight
            End Get
            Set(ByVal value As Boolean)
                highlight = value
                If value Then
                    ' When switched on, the whole text is coloured, not just the lines changed
                    ' later.
                    Colour(0, TextLength)
                ElseIf coloured Then
                    ' The highlighter's colours go; the text is left plain.
                    SetColours(0, TextLength, ForeColor, BackColor, Font)
                    ' Clearing coloured means turning highlighting off again leaves the text's
                    ' current colours alone.
                    coloured = False
                End If
            End Set
        End Property

        Public Sub AddHighlightDescriptor(ByVal recognition As DescriptorRecognition, ByVal token As String, ByVal type As DescriptorType, ByVal color As Color, ByVal font As Font, ByVal useForAutoComplete As Boolean)
            ' Without a closing token, CloseToken is Nothing; an OpenClose descriptor needs the
            ' other overload.
            AddHighlightDescriptor(recognition, token, type, Nothing, color, font, useForAutoComplete)
        End Sub

        Public Sub AddHighlightDescriptor(ByVal recognition As DescriptorRecognition, ByVal token As String, ByVal type As DescriptorType, ByVal closeToken As String, ByVal color As Color, ByVal font As Font, ByVal useForAutoComplete As Boolean)
            ' The new descriptor gets index HighlightDescriptors.Count - 1, so its pattern group
            ' is built at the next colouring.
            HighlightDescriptors.Add(New HighlightDescriptor With {.Recognition = recognition, .Token = token, .Type = type, .CloseToken = closeToken, .Color = color, .Font = font, .UseForAutoComplete = useForAutoComplete})
        End Sub

        ' A text that is set is loaded, not edited: it starts a new undo history.
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(ByVal value As String)
                ' Setting the base text raises OnTextChanged, which records the old text as an
                ' undo step; ClearUndo then drops that step and makes the new text the baseline.
                MyBase.Text = value
                ClearUndo()
            End Set
        End Property

        ' Mono's Lines drops an empty last line, and with it the text's last line break.
        Public Shadows Property Lines As String()
            Get
                Return MyBase.Lines
            End Get
            Set(ByVal value As String())
                ' Joining with LF keeps an empty last element as a trailing break: {"a", ""} gives
                ' "a" followed by a line feed.
                Text = String.Join(vbLf, value)
            End Set
        End Property

        ' A loaded RTF document keeps its own colours and fonts. Text that is not RTF is refused, as on
        ' Windows (Mono would read it as RTF and drop its line breaks).
        Public Shadows Property Rtf As String
            Get
                Return MyBase.Rtf
            End Get
            Set(ByVal value As String)
                ' An empty value is let through and simply empties the box.
                If value <> "" AndAlso Not value.StartsWith("{\rtf") Then Throw New ArgumentException("File format is not valid.")
                ' While loading is set, OnTextChanged skips undo and highlighting but still
                ' updates last and lastText.
                loading = True
                Try
                    MyBase.Rtf = value
                Finally
                    loading = False
                End Try
                ' The colours now belong to the document, so switching highlighting off will not
                ' overwrite them.
                coloured = False
                ' The loaded document becomes the baseline, and the earlier history is gone.
                ClearUndo()
            End Set
        End Property

        ' Mono throws where it finds no font for the selection; Windows gives Nothing.
        Public Shadows Property SelectionFont As Font
            Get
                Try
                    Return MyBase.SelectionFont
                Catch ex As NullReferenceException
                    Return Nothing
                End Try
            End Get
            Set(ByVal value As Font)
                MyBase.SelectionFont = value
            End Set
        End Property

        ' Mono's SelectionStart keeps the selection's length from before the text was set.
        Public Shadows Property SelectionStart As Integer
            Get
                Return MyBase.SelectionStart
            End Get
            Set(ByVal value As Integer)
                ' The length passed is this class's own SelectionLength, so the selection keeps
                ' its real length while it moves.
                [Select](value, SelectionLength)
            End Set
        End Property

        ' Mono counts each line break in the selection twice.
        Public Shadows Property SelectionLength As Integer
            Get
                ' A selection of "a", a line feed and "b" gives 3 here, one for each character.
                Return SelectedText.Length
            End Get
            Set(ByVal value As Integer)
                MyBase.SelectionLength = value
            End Set
        End Property

        ' HorizontalAlignment has no justify: justified paragraphs show left-aligned.
        Public Shadows Property SelectionAlignment As TextAlign
            Get
                If MyBase.SelectionAlignment = HorizontalAlignment.Center Then Return TextAlign.Center
                If MyBase.SelectionAlignment = HorizontalAlignment.Right Then Return TextAlign.Right
                Return TextAlign.Left
            End Get
            Set(ByVal value As TextAlign)
                If value = TextAlign.Center Then
                    MyBase.SelectionAlignment = HorizontalAlignment.Center
                ElseIf value = TextAlign.Right Then
                    MyBase.SelectionAlignment = HorizontalAlignment.Right
                Else
                    MyBase.SelectionAlignment = HorizontalAlignment.Left
                End If
            End Set
        End Property

        ''' <summary>
        ''' Inserts an RTF fragment, such as \'e9, at the caret, which stays before it. A fragment that
        ''' inserts nothing throws.
        ''' </summary>
        Public Sub InsertTextAsRtf(ByVal text As String)
            ' length is what TextLength will be once the selection is replaced by nothing: with 10
            ' characters and 3 selected, it is 7, and a fragment adding one character makes 8.
            Dim start As Integer = SelectionStart, length As Integer = TextLength - SelectionLength
            ' The fragment is wrapped as a complete RTF group, and it replaces the selection.
            SelectedRtf = "{\rtf1 " & text & "}"
            If TextLength = length Then Throw New FormatException("No text in " & text)
            ' Putting the caret back at start leaves it before the inserted text.
            [Select](start, 0)
        End Sub

#Region "Undo"
        Public Shadows Sub ClearUndo()
            undoSteps.Clear()
            redoSteps.Clear()
            ' The current text, with its caret, becomes the state that the next edit records.
            last = Snapshot()
            lastText = MyBase.Text
        End Sub

        Public Shadows Sub Undo()
            ' The current state goes onto redo before the last undo step is restored and taken off
            ' the list.
            If undoSteps.Count = 0 Then Exit Sub
            redoSteps.Push(Snapshot())
            Restore(undoSteps(undoSteps.Count - 1))
            undoSteps.RemoveAt(undoSteps.Count - 1)
        End Sub

        Public Shadows Sub Redo()
            If redoSteps.Count = 0 Then Exit Sub
            ' Redo puts the current state back onto undoSteps without checking MaxUndoRedoSteps.
            undoSteps.Add(Snapshot())
            Restore(redoSteps.Pop())
        End Sub

        Private Function Snapshot() As UndoStep
            ' Only the caret position is kept, so a restored step comes back with no selection.
            Return New UndoStep With {.Rtf = MyBase.Rtf, .Length = TextLength, .Start = SelectionStart}
        End Function

        Private Sub Restore(ByVal s As UndoStep)
            ' busy stops OnTextChanged from recording the restore and OnSelectionChanged from
            ' reporting the Select calls.
            busy = True
            MyBase.Rtf = s.Rtf
            ' RTF ends its last paragraph with a line break that the text did not have.
            If TextLength = s.Length + 1 Then
                [Select](s.Length, 1)
                SelectedText = ""
            End If
            [Select](s.Start, 0)
            busy = False
            ' The restored state becomes last, so the next edit records it as an undo step.
            last = s
            lastText = MyBase.Text
            completeList.Hide()
            ' The base events are raised directly, so listeners learn of the change while the
            ' override does not record it as an edit.
            MyBase.OnTextChanged(EventArgs.Empty)
            MyBase.OnSelectionChanged(EventArgs.Empty)
        End Sub
#End Region

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            If busy Then Exit Sub
            Dim old As String = lastText, now As String = MyBase.Text
            If Not loading Then
                ' The state before this edit is recorded, and only this path records one; busy and
                ' loading changes are skipped.
                undoSteps.Add(last)
                If undoSteps.Count > MaxUndoRedoSteps Then undoSteps.RemoveAt(0)
                ' A new edit makes the undone steps unreachable, so redo is cleared.
                redoSteps.Clear()
                ' Only the lines between the text kept before and after the change are coloured again.
                Dim first As Integer = 0, tail As Integer = 0
                ' first counts the characters at the start that the old and new text share.
                While first < old.Length AndAlso first < now.Length AndAlso old(first) = now(first)
                    first += 1
                End While
                ' tail counts the characters shared at the end, limited so it never overlaps
                ' first: for old "abc" and new "abXc", first is 2 and tail is 1, so Colour(2, 3)
                ' is called.
                While tail < old.Length - first AndAlso tail < now.Length - first AndAlso old(old.Length - 1 - tail) = now(now.Length - 1 - tail)
                    tail += 1
                End While
                ' Colour widens this range to whole lines before recolouring.
                If highlight Then Colour(first, now.Length - tail)
                ' Only a text that grew by one character, as when one key is typed, opens the
                ' list; deleting or pasting hides it.
                If EnableAutoCompleteForm AndAlso now.Length = old.Length + 1 Then ShowComplete() Else completeList.Hide()
            End If
            ' The baseline is updated even while loading, so the next edit records the loaded
            ' text.
            last = Snapshot()
            lastText = now
            MyBase.OnTextChanged(e)
            ' A change moves the caret, which Mono does not always tell (Ctrl+A, then Delete).
            MyBase.OnSelectionChanged(e)
        End Sub

        Protected Overrides Sub OnSelectionChanged(ByVal e As EventArgs)
            ' The Select calls made while colouring or restoring are hidden from listeners.
            If Not busy Then MyBase.OnSelectionChanged(e)
        End Sub

#Region "Highlighting"
        ''' <summary>
        ''' One pattern with a group per descriptor: the match that starts first wins, and at the same
        ''' place the descriptor added first, so a keyword inside a string or a comment stays theirs.
        ''' </summary>
        Private Function GetMatcher() As Regex
            Dim seps As String = ""
            For Each c As Char In Seperators
                seps &= "\u" & AscW(c).ToString("X4")
            Next
            ' With no separators, a word character is anything but a line feed, so a whole word
            ' has to fill its line, and a StartsWith match runs from the start of the line to its
            ' end.
            Dim word As String = If(seps = "", ".", "[^" & seps & "]")
            Dim parts As New List(Of String)
            For k As Integer = 0 To HighlightDescriptors.Count - 1
                Dim d As HighlightDescriptor = HighlightDescriptors(k)
                Dim t As String = Regex.Escape(d.Token)
                If d.Type = DescriptorType.EndOfLine Then
                    ' The match takes the rest of the line but stops before CR or LF.
                    t &= "[^\r\n]*"
                ElseIf d.Type = DescriptorType.OpenClose Then
                    ' The lazy match ends at the first closing token, or at the end of the text if
                    ' there is none, so an unclosed comment is coloured to the end.
                    t &= "[\s\S]*?(?:" & Regex.Escape(d.CloseToken) & "|\z)"
                ElseIf d.Recognition = DescriptorRecognition.RegEx Then
                    ' A RegEx token is used as written, without escaping.
                    t = d.Token
                ElseIf d.Recognition = DescriptorRecognition.WholeWord Then
                    ' The lookarounds require a non-word character or an edge on each side: with a
                    ' space as separator, "if" matches in "if x" but not in "iffy".
                    t = "(?<!" & word & ")" & t & "(?!" & word & ")"
                Else
                    ' The token must begin a word and then takes the rest of that word.
                    t = "(?<!" & word & ")" & t & word & "*"
                End If
                ' The named group d{k} lets Colour tell which descriptor made each match.
                parts.Add("(?<d" & k & ">" & t & ")")
            Next
            Dim options As RegexOptions = If(CaseSensitive, RegexOptions.None, RegexOptions.IgnoreCase)
            Dim pattern As String = String.Join("|", parts)
            ' Regex.ToString returns the pattern, so the regex is built again only when the
            ' descriptors, the separators or CaseSensitive have changed.
            If matcher Is Nothing OrElse matcher.ToString() <> pattern OrElse matcher.Options <> options Then matcher = New Regex(pattern, options)
            Return matcher
        End Function

        ''' <summary>Colours the whole lines from start to finish, and the rest of a match that runs past them.</summary>
        Private Sub Colour(ByVal start As Integer, ByVal finish As Integer)
            Dim now As String = MyBase.Text
            ' start moves back to the beginning of its line: in "ab", line feed, "cd", start 4
            ' finds the line feed at index 2 and becomes 3.
            start = If(start = 0, 0, now.LastIndexOf(ControlChars.Lf, Math.Min(start, now.Length) - 1) + 1)
            ' finish moves forward to the next line break, or to the end of the text if there is
            ' none.
            finish = now.IndexOfAny({ControlChars.Cr, ControlChars.Lf}, Math.Min(finish, now.Length))
            If finish < 0 Then finish = now.Length
            Dim found As New List(Of Match)
            If HighlightDescriptors.Count > 0 Then
                For Each m As Match In GetMatcher().Matches(now)
                    ' Matches come in order of position, so scanning stops at the first match
                    ' after the range.
                    If m.Index >= finish Then Exit For
                    ' A match that overlaps the range widens it, so a string or comment that
                    ' starts before the range or runs past it is coloured whole; empty matches are
                    ' skipped.
                    If m.Index + m.Length > start AndAlso m.Length > 0 Then
                        found.Add(m)
                        start = Math.Min(start, m.Index)
                        finish = Math.Max(finish, m.Index + m.Length)
                    End If
                Next
            End If
            Dim selStart As Integer = SelectionStart, selLength As Integer = SelectionLength
            ' The range is reset to plain colours first, so a token that no longer matches loses
            ' its colour.
            SetColours(start, finish - start, Color.FromName(TextColor.ToString()), Color.FromName(HighlightColor.ToString()), Font)
            busy = True
            For Each m As Match In found
                For k As Integer = 0 To HighlightDescriptors.Count - 1
                    ' In an alternation only one group succeeds per match, and its number gives
                    ' the descriptor.
                    If m.Groups("d" & k).Success Then
                        [Select](m.Index, m.Length)
                        SelectionColor = HighlightDescriptors(k).Color
                        ' Without a descriptor font, the match keeps the plain font that
                        ' SetColours just set.
                        If HighlightDescriptors(k).Font IsNot Nothing Then SelectionFont = HighlightDescriptors(k).Font
                        Exit For
                    End If
                Next
            Next
            ' The user's selection is restored after all the Select calls made while colouring.
            [Select](selStart, selLength)
            busy = False
            coloured = True
        End Sub

        Private Sub SetColours(ByVal start As Integer, ByVal length As Integer, ByVal fore As Color, ByVal back As Color, ByVal face As Font)
            ' The selection is saved and put back, and busy hides the Select calls that colour the
            ' range.
            Dim selStart As Integer = SelectionStart, selLength As Integer = SelectionLength
            busy = True
            [Select](start, length)
            SelectionColor = fore
            SelectionBackColor = back
            SelectionFont = face
            [Select](selStart, selLength)
            busy = False
        End Sub
#End Region

#Region "Auto-complete"
        Private Function WordBefore() As String
            Dim start As Integer = SelectionStart
            ' The loop walks back from the caret to a separator or the start of the text: with a
            ' space separator, "x = pri" gives "pri".
            While start > 0 AndAlso Not Seperators.Contains(MyBase.Text(start - 1))
                start -= 1
            End While
            Return MyBase.Text.Substring(start, SelectionStart - start)
        End Function

        ''' <summary>Lists under the word being typed the auto-complete tokens that start with it.</summary>
        Private Sub ShowComplete()
            Dim word As String = WordBefore()
            Dim how As StringComparison = If(CaseSensitive, StringComparison.Ordinal, StringComparison.OrdinalIgnoreCase)
            completeList.Items.Clear()
            For Each d As HighlightDescriptor In HighlightDescriptors
                ' Only tokens longer than the typed word are listed, so a word already typed in
                ' full offers nothing, and each token is listed once.
                If word <> "" AndAlso d.UseForAutoComplete AndAlso d.Token.Length > word.Length AndAlso d.Token.StartsWith(word, how) AndAlso Not completeList.Items.Contains(d.Token) Then completeList.Items.Add(d.Token)
            Next
            If completeList.Items.Count = 0 Then
                completeList.Hide()
                Exit Sub
            End If
            completeList.SelectedIndex = 0
            ' Up to 8 rows are shown: 3 items with an ItemHeight of 13 give a height of 43.
            completeList.Height = completeList.ItemHeight * Math.Min(completeList.Items.Count, 8) + 4
            ' The list opens one font height below the word's first character.
            completeList.Location = GetPositionFromCharIndex(SelectionStart - word.Length) + New Size(0, Font.Height)
            completeList.Show()
        End Sub

        ' The chosen token takes the place of the word typed so far.
        Private Sub Complete()
            If completeList.SelectedItem Is Nothing Then Exit Sub
            Dim word As String = WordBefore()
            completeList.Hide()
            ' The typed word is selected, so the token replaces it whole; the change goes through
            ' OnTextChanged and becomes an undo step.
            [Select](SelectionStart - word.Length, word.Length)
            SelectedText = completeList.SelectedItem.ToString()
            ' Focus returns to the box after the list is clicked.
            Focus()
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            If completeList.Visible Then
                Select Case e.KeyCode
                    Case Keys.Enter, Keys.Tab
                        Complete()
                    Case Keys.Escape
                        completeList.Hide()
                    Case Keys.Down
                        ' The selection stops at the last item and does not wrap; Up stops at the
                        ' first.
                        completeList.SelectedIndex = Math.Min(completeList.SelectedIndex + 1, completeList.Items.Count - 1)
                    Case Keys.Up
                        completeList.SelectedIndex = Math.Max(completeList.SelectedIndex - 1, 0)
                    ' Any other key types into the box as usual, and the next text change decides
                    ' whether the list stays open.
                    Case Else
                        MyBase.OnKeyDown(e)
                        Exit Sub
                End Select
                ' A key used by the list goes no further, so Enter picks a token instead of
                ' inserting a line break.
                e.Handled = True
                e.SuppressKeyPress = True
                Exit Sub
            End If
            MyBase.OnKeyDown(e)
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            ' A click anywhere in the box closes the list before the base handles the click.
            completeList.Hide()
            MyBase.OnMouseDown(e)
        End Sub
#End Region
    End Class
End Namespace
