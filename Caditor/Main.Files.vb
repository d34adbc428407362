Imports System.IO
Imports System.Drawing.Printing

Partial Public Class Main
#Region "Files"
    'New tab
    Private Sub NewFile(ByVal sender As Object, ByVal e As EventArgs)
        Dim t As New TabP()
        t.Text = NewF
        t.isrtf = rtf
        t.TBText = ""
        MainTabs.TabPages.Add(t)
        ' The first tab of an empty control is selected as it is added, so selecting it would not
        ' move the Box into it.
        If MainTabs.SelectedTab Is t Then
            TabChanged(MainTabs, New TabControlEventArgs(t, 0, TabControlAction.Selected))
        Else
            MainTabs.SelectedTab = t
        End If
        t.orig = If(rtf, Box.Rtf, Box.Text)
        TChange(Nothing, Nothing)
    End Sub

    Private Sub OpenDialog(ByVal sender As Object, ByVal e As EventArgs)
        Dim d As New OpenFileDialog()
        d.Filter = "All Files (*)|*|Rich Text (*.rtf)|*.rtf"
        If d.ShowDialog() = DialogResult.OK Then OpenFile(d.FileName)
    End Sub

    ''' <summary>
    ''' Opens the file in a tab of its own, .rtf files in rich-text mode and others in developer mode.
    ''' The current tab's own file is read again in that tab.
    ''' </summary>
    Private Sub OpenFile(ByVal path As String)
        Try
            StatusLabel.Text = OpeningF
            Dim isRtf As Boolean = IO.Path.GetExtension(path).ToLower() = ".rtf"
            ' Read before a tab is made, so a file that fails leaves no empty tab behind.
            Dim content As String = If(isRtf, File.ReadAllText(path), File.ReadAllText(path, enc))
            If MainTabs.SelectedTab Is Nothing OrElse path <> cur Then NewFile(Nothing, Nothing)
            nt = True
            If isRtf Then ViewRTF(Nothing, Nothing) Else ViewDev(Nothing, Nothing)
            If isRtf Then Box.Rtf = content Else Box.Text = content
            cur = path
            MarkSaved()
        Catch ex As Exception
            [Error](ex.Message, 4)
        End Try
    End Sub

    Private Sub Reopen(ByVal sender As Object, ByVal e As EventArgs)
        If cur IsNot Nothing Then OpenFile(cur)
    End Sub

    ''' <summary>
    ''' Saves to cur, or asks for a path when there is none. Plain text is written in enc with lend
    ''' between lines, rich text as RTF.
    ''' </summary>
    Private Sub SaveFile(ByVal sender As Object, ByVal e As EventArgs)
        If cur Is Nothing Then
            Saveas(sender, e)
            Return
        End If
        Try
            StatusLabel.Text = SavingF
            If rtf Then
                File.WriteAllText(cur, Box.Rtf)
            Else
                File.WriteAllText(cur, String.Join(lend, Box.Lines), enc)
            End If
            MarkSaved()
        Catch ex As Exception
            [Error](ex.Message, 12)
        End Try
    End Sub

    'The current tab holds cur as it is on disk: its name, orig, the title and the recent list follow
    Private Sub MarkSaved()
        cf = Path.GetFileName(cur)
        Dim t As TabP = DirectCast(MainTabs.SelectedTab, TabP)
        t.Text = cf
        t.orig = If(rtf, Box.Rtf, Box.Text)
        Me.Text = cf & Txt
        Recent(cur)
        CheckComp()
        CheckAdd()
        StatusLabel.Text = DoneT
    End Sub

    Private Sub Saveas(ByVal sender As Object, ByVal e As EventArgs)
        Dim d As New SaveFileDialog()
        d.Filter = "All Files (*)|*|Rich Text (*.rtf)|*.rtf"
        If d.ShowDialog() = DialogResult.OK Then
            cur = d.FileName
            SaveFile(sender, e)
        End If
    End Sub
#End Region
#Region "Recent"
    Private Sub GoTo1(ByVal sender As Object, ByVal e As EventArgs)
        OpenFile(i.IniRead("recent", "f1"))
    End Sub

    Private Sub GoTo2(ByVal sender As Object, ByVal e As EventArgs)
        OpenFile(i.IniRead("recent", "f2"))
    End Sub

    Private Sub GoTo3(ByVal sender As Object, ByVal e As EventArgs)
        OpenFile(i.IniRead("recent", "f3"))
    End Sub

    Private Sub GoTo4(ByVal sender As Object, ByVal e As EventArgs)
        OpenFile(i.IniRead("recent", "f4"))
    End Sub
#End Region
#Region "Closing"
    ''' <summary>
    ''' Asks to save the current tab's unsaved text: Yes saves, No discards, Cancel keeps it open. A
    ''' tab with nothing unsaved gives No.
    ''' </summary>
    Private Function CloseDlg() As DialogResult
        Dim t As TabP = DirectCast(MainTabs.SelectedTab, TabP)
        If t Is Nothing OrElse t.orig = If(rtf, Box.Rtf, Box.Text) Then Return DialogResult.No
        Dim dr As DialogResult = MessageBox.Show("Save changes to " & t.Text & "?", "Caditor", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If dr = DialogResult.Yes Then
            SaveFile(Nothing, Nothing)
            ' A save that was cancelled or failed keeps the tab open.
            If t.orig <> If(rtf, Box.Rtf, Box.Text) Then Return DialogResult.Cancel
        End If
        Return dr
    End Function

    ''' <summary>
    ''' Asks for each tab in turn; Cancel keeps the window open. Then the window state that Starting
    ''' restores and the line endings that ReadSett reads are written.
    ''' </summary>
    Private Sub MainClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs)
        For Each t As TabPage In MainTabs.TabPages.Cast(Of TabPage)().ToArray()
            MainTabs.SelectedTab = t
            If CloseDlg() = DialogResult.Cancel Then
                e.Cancel = True
                Return
            End If
        Next
        i.IniWrite("startup", "last", WindowState.ToString())
        i.IniWrite("line", "cr", If(cr, "yes", "no"))
        i.IniWrite("line", "lf", If(lf, "yes", "no"))
    End Sub

    'Esc leaves full screen; F11 goes in and out
    Private Sub Escape(ByVal sender As Object, ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.F11 OrElse (e.KeyCode = Keys.Escape AndAlso FormBorderStyle = Windows.Forms.FormBorderStyle.None) Then
            FullScreen(Nothing, Nothing)
        End If
    End Sub
#End Region
#Region "Printing"
    Private Sub DoPrint(ByVal sender As Object, ByVal e As EventArgs)
        If PTextD.ShowDialog() = DialogResult.OK Then
            ' The print dialog or a preview leaves its own controller on the document.
            PrintFile.PrintController = New StandardPrintController()
            PrintFile.Print()
        End If
    End Sub

    Private Sub BeginP(ByVal sender As Object, ByVal e As PrintEventArgs)
        checkPrint = 0
    End Sub

    'Prints the lines from checkPrint on, as many as the page holds
    Private Sub Printing(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Dim lines() As String = Box.Lines
        ' Mono draws text in the device's units whatever the page unit: points on a printer, and
        ' hundredths of an inch, the margins' unit, in a preview. The page is drawn in those units.
        Dim k As Single = 1
        If Not PrintFile.PrintController.IsPreview Then e.Graphics.PageUnit = GraphicsUnit.Point : k = 0.72F
        Dim h As Single = Box.Font.GetHeight(e.Graphics)
        Dim y As Single = e.MarginBounds.Top * k
        While checkPrint < lines.Length AndAlso y + h <= e.MarginBounds.Bottom * k
            e.Graphics.DrawString(lines(checkPrint), Box.Font, Brushes.Black, e.MarginBounds.Left * k, y)
            y += h
            checkPrint += 1
        End While
        e.HasMorePages = checkPrint < lines.Length
    End Sub

    Private Sub PPreview(ByVal sender As Object, ByVal e As EventArgs)
        PrintPrev.ShowDialog()
    End Sub

    Private Sub PageS(ByVal sender As Object, ByVal e As EventArgs)
        PageSetup.ShowDialog()
    End Sub
#End Region
End Class
