' Implements the editor's menu, toolbar and key commands. Build and run write a batch file from a
' settings template, with placeholders filled from the current file path in cur. The Favorites
' menu is rebuilt from fav.ini, and plugins are added as menu items and started on a worker
' thread. All tabs share one Box control: TDesel stores the leaving tab's content, caret and path
' in its TabP, then TabChanged moves Box into the new page and restores them. Most commands read
' the shared state cur, cf, rtf, enc and lend.
#Const TRACE = True

Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading
Imports Custi
Imports Clugs
Imports Dasyn
Imports Dena

Partial Public Class Main : Inherits Snow : Implements IPluginHost

    ''' <summary>
    ''' Only a successful Download changes state. Clearing cur makes the next CheckComp and CheckAdd
    ''' treat the tab as having no local file. GetFileName runs on the path with the suffix already
    ''' added, so "dir/a.txt" gives the title "a.txt (FTP)".
    ''' </summary>
    Private Sub DownlC(ByVal sender As Object, ByVal e As EventArgs)
        Dim d As New FTP()
        If (d.ShowDialog() = DialogResult.OK) Then
            If Not Download(d.File, d.User, d.Pass) Then Return
            cur = Nothing
            cf = Path.GetFileName(d.File + " (FTP)")
            MainTabs.SelectedTab.Text = cf
            Me.Text = cf + Txt
        End If
    End Sub

    ''' <summary>
    ''' Replaces four placeholders in turn with parts of cur. For cur "C:\src\a.c", "gcc [file] -o
    ''' [path]\[noex].exe" becomes "gcc C:\src\a.c -o C:\src\a.exe", and [name] would give "a.c".
    ''' </summary>
    Private Function DoRegex(ByVal inp As String) As String
        Dim rf As New Regex("\[file\]")
        Dim fileF As String = rf.Replace(inp, cur)
        Dim rp As New Regex("\[path\]")
        Dim pathP As String = rp.Replace(fileF, Path.GetDirectoryName(cur))
        Dim rn As New Regex("\[name\]")
        Dim nameN As String = rn.Replace(pathP, Path.GetFileName(cur))
        Dim re As New Regex("\[noex\]")
        Return re.Replace(nameN, Path.GetFileNameWithoutExtension(cur))
    End Function

    ''' <summary>
    ''' Overwrites app\tmp\file, creating the folder if needed. The literal two-character text
    ''' backslash-n becomes CRLF, so a one-line setting can hold a multi-line batch script.
    ''' </summary>
    Private Sub WriteTMP(ByVal file As String, ByVal str As String)
        If (Directory.Exists(app + "\tmp")) = False Then
            Directory.CreateDirectory(app + "\tmp")
        End If
        Dim w As TextWriter = New StreamWriter(app + "\tmp\" + file)
        w.Write(str.Replace("\n", vbCrLf))
        w.Close()
    End Sub

    ''' <summary>
    ''' Saves, regenerates build.bat from the "build" setting and launches it through the shell.
    ''' Unlike Build, it neither waits for the batch nor captures its output.
    ''' </summary>
    Private Sub DoDirectB(ByVal sender As Object, ByVal e As EventArgs)
        SaveFile(Nothing, Nothing)
        WriteTMP("build.bat", DoRegex(i.IniRead("misc", "build")))
        Diagnostics.Process.Start(app + "\tmp\build.bat")
    End Sub

    ''' <summary>
    ''' The save happens on the calling thread before Compile starts on a new one, so the batch sees
    ''' the saved file while the form stays responsive during the blocking read.
    ''' </summary>
    Private Sub Build(ByVal sender As Object, ByVal e As EventArgs)
        SaveFile(Nothing, Nothing)
        Dim th As New Thread(AddressOf Me.Compile)
        th.Start()
    End Sub

    ''' <summary>
    ''' ReadToEnd returns only when the batch closes its standard output, so the dialog appears
    ''' after the build ends. Only standard output is redirected, so error-stream text is not in
    ''' oput.
    ''' </summary>
    Private Sub Compile()
        WriteTMP("build.bat", DoRegex(i.IniRead("misc", "build")))
        Dim psi As New ProcessStartInfo()
        psi.FileName = app + "\tmp\build.bat"
        psi.RedirectStandardOutput = True
        psi.UseShellExecute = False
        Dim pc As Diagnostics.Process = Diagnostics.Process.Start(psi)
        oput = pc.StandardOutput.ReadToEnd()
        Dim out As New Output(oput)
        out.ShowDialog()
    End Sub

    ''' <summary>
    ''' Uses the "out" setting as the run command and does not wait for it.
    ''' </summary>
    Private Sub RunF()
        WriteTMP("run.bat", DoRegex(i.IniRead("misc", "out")))
        Diagnostics.Process.Start(app + "\tmp\run.bat")
    End Sub

    ''' <summary>
    ''' The eight build and run items, menu and toolbar alike, are enabled together only when the
    ''' "dcomp" setting is not "yes", a file path exists and the editor is in plain-text mode.
    ''' </summary>
    Private Sub CheckComp()
        If i.IniRead("misc", "dcomp") <> "yes" AndAlso cur IsNot Nothing AndAlso rtf = False Then
            ItemDBuild.Enabled = True
            ItemBuild.Enabled = True
            ItemBRun.Enabled = True
            ItemRun.Enabled = True
            DevDB.Enabled = True
            DevBuild.Enabled = True
            DevBRun.Enabled = True
            DevRun.Enabled = True
        Else
            ItemDBuild.Enabled = False
            ItemBuild.Enabled = False
            ItemBRun.Enabled = False
            ItemRun.Enabled = False
            DevDB.Enabled = False
            DevBuild.Enabled = False
            DevBRun.Enabled = False
            DevRun.Enabled = False
        End If
    End Sub

    Private Sub BRun(ByVal sender As Object, ByVal e As EventArgs)
        ' Compile runs on this thread here, so the run step starts only after the build has ended
        ' and its output dialog is closed. Saves first, as Build does.
        SaveFile(Nothing, Nothing)
        Compile()
        ' Matches DoRun: with "dcomp" set to "yes" the run step is skipped.
        If i.IniRead("misc", "dcomp") <> "yes" Then
            RunF()
        End If
    End Sub

    Private Sub DoRun(ByVal sender As Object, ByVal e As EventArgs)
        If i.IniRead("misc", "dcomp") <> "yes" Then
            RunF()
        End If
    End Sub

    Private Sub StyleEdit(ByVal sender As Object, ByVal e As EventArgs)
        Dim se As New FormStyleEditor()
        se.ShowFormEditor(Me)
    End Sub

    Private Sub Scroll(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    ''' <summary>
    ''' The window is set to Normal first in both branches. Entering full screen removes the border
    ''' and then maximizes. Leaving only restores the sizable border, so the window stays in the
    ''' Normal state set at the top.
    ''' </summary>
    Private Sub FullScreen(ByVal sender As Object, ByVal e As EventArgs)
        Me.WindowState = FormWindowState.Normal
        If Not Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None Then
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
        End If
    End Sub

    Private Sub ShowSettings(ByVal sender As Object, ByVal e As EventArgs)
        Dim settingsForm As New Settings()
        If Not useDena Then
            settingsForm.EnableNCPaint = False
        End If
        ' Settings are reapplied only when the dialog is confirmed.
        If settingsForm.ShowDialog() = DialogResult.OK Then
            ReadSett()
        End If
    End Sub

    ''' <summary>
    ''' Auto-indent and block indent. In plain-text mode, Enter reads the line holding the character
    ''' before the caret and sends its leading whitespace as keystrokes, stopping at the first other
    ''' character. A line starting with tab, space, space, "x" sends "{TAB}  ". Any exception in
    ''' this part is ignored.
    ''' </summary>
    Private Sub KeyPr(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e Is Nothing Then
            Exit Sub
        End If
        If Not rtf Then
            Try
                Select Case e.KeyValue
                    Case Keys.Enter
                        Dim line As String = Box.Lines(Box.GetLineFromCharIndex(Box.SelectionStart - 1))
                        Dim add As String = ""
                        For Each ch As Char In line
                            If ch.Equals(ControlChars.Tab) Then
                                add = add + "{TAB}"
                            End If
                            If ch.Equals(" "c) Then
                                add = add + " "
                            End If
                            If Not ch.Equals(ControlChars.Tab) AndAlso Not ch.Equals(" "c) Then
                                Exit For
                            End If
                        Next ch
                        SendKeys.Send(add)
                End Select
            Catch
            End Try

        End If
        Dim sStartLine As Integer = Box.GetLineFromCharIndex(Box.SelectionStart)
        Dim sEndLine As Integer = Box.GetLineFromCharIndex(Box.SelectionStart + Box.SelectionLength)
        If e.KeyCode = System.Windows.Forms.Keys.Tab AndAlso sEndLine - sStartLine > 0 Then
            e.SuppressKeyPress = True
            Dim aLines As String() = Box.Lines
            While sStartLine <= sEndLine
                aLines(sStartLine) = vbTab + aLines(sStartLine)
                sStartLine = sStartLine + 1
            End While
            Box.Lines = aLines
            e.Handled = True
            ' The caret goes to the end of the selection's last line.
            Box.SelectionStart = Box.GetFirstCharIndexFromLine(sEndLine) + aLines(sEndLine).Length
        End If
    End Sub

    Private Sub [GoTo](ByVal sender As Object, ByVal e As EventArgs)
        ' The dialog opens only when Box has at least one line.
        If Box.Lines.Length > 0 Then
            Dim line As New GoToLineDialog(Box)
            line.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Adds "*" to the title when the content differs from the tab's orig snapshot. It compares Rtf
    ''' in RTF mode and Text otherwise. If no TabP is selected, the failure is swallowed and the
    ''' title is left as is.
    ''' </summary>
    Private Sub TChange(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim ts As TabP = DirectCast(MainTabs.SelectedTab, TabP)
            If (rtf AndAlso ts.orig <> Box.Rtf) OrElse (Not rtf AndAlso ts.orig <> Box.Text) Then
                Me.Text = ts.Text + "*" + Txt
            Else
                Me.Text = ts.Text + Txt
            End If
        Catch
        End Try
    End Sub

    Private Sub UpdLine(ByVal sender As Object, ByVal e As EventArgs)
        Dim line As Integer = Box.GetLineFromCharIndex(Box.SelectionStart) + 1
        Dim lines As Integer = CInt(CountLines(Box.Text, False))
        CurLine.Text = "Line " + line.ToString + "/" + lines.ToString()
        ' Mono gives no SelectionFont for a selection of mixed fonts.
        If Box.SelectionFont Is Nothing Then Exit Sub
        FontFace.Text = Box.SelectionFont.FontFamily.Name
        FontSize.Text = Box.SelectionFont.Size.ToString()
        BoldButton.Checked = Box.SelectionFont.Bold
        ItalicButton.Checked = Box.SelectionFont.Italic
        UnderlineButton.Checked = Box.SelectionFont.Underline
        StrikeButton.Checked = Box.SelectionFont.Strikeout
    End Sub

    ''' <summary>
    ''' Each encoding handler checks its own item in the Indeterminate state, unchecks the other six
    ''' and sets enc, which keeps exactly one item marked. A new encoding item must be added to the
    ''' uncheck list of every handler.
    ''' </summary>
    Private Sub MakeUnicode(ByVal sender As Object, ByVal e As EventArgs)
        ItemUni.Checked = True
        ItemUni.CheckState = CheckState.Indeterminate
        ItemAscii.Checked = False
        ItemUtf8.Checked = False
        ItemUtf7.Checked = False
        ItemUtf32.Checked = False
        ItemANSI.Checked = False
        ItemBeu.Checked = False
        enc = Encoding.Unicode
    End Sub

    Private Sub MakeAscii(ByVal sender As Object, ByVal e As EventArgs)
        ItemAscii.Checked = True
        ItemAscii.CheckState = CheckState.Indeterminate
        ItemUni.Checked = False
        ItemUtf8.Checked = False
        ItemUtf7.Checked = False
        ItemUtf32.Checked = False
        ItemANSI.Checked = False
        ItemBeu.Checked = False
        enc = Encoding.ASCII
    End Sub

    Private Sub MakeUtf8(ByVal sender As Object, ByVal e As EventArgs)
        ItemUtf8.Checked = True
        ItemUtf8.CheckState = CheckState.Indeterminate
        ItemUni.Checked = False
        ItemAscii.Checked = False
        ItemUtf7.Checked = False
        ItemUtf32.Checked = False
        ItemANSI.Checked = False
        ItemBeu.Checked = False
        enc = Encoding.UTF8
    End Sub

    Private Sub MakeANSI(ByVal sender As Object, ByVal e As EventArgs)
        ItemANSI.Checked = True
        ItemANSI.CheckState = CheckState.Indeterminate
        ItemUni.Checked = False
        ItemAscii.Checked = False
        ItemUtf8.Checked = False
        ItemUtf7.Checked = False
        ItemUtf32.Checked = False
        ItemBeu.Checked = False
        ' Encoding.Default is the system's active ANSI code page on the .NET Framework.
        enc = Encoding.Default
    End Sub

    Private Sub MakeUtf7(ByVal sender As Object, ByVal e As EventArgs)
        ItemUtf7.Checked = True
        ItemUtf7.CheckState = CheckState.Indeterminate
        ItemUni.Checked = False
        ItemAscii.Checked = False
        ItemUtf8.Checked = False
        ItemUtf32.Checked = False
        ItemANSI.Checked = False
        ItemBeu.Checked = False
        enc = Encoding.UTF7
    End Sub

    ''' <summary>
    ''' BigEndianUnicode is UTF-16 with big-endian byte order.
    ''' </summary>
    Private Sub MakeBeu(ByVal sender As Object, ByVal e As EventArgs)
        ItemBeu.Checked = True
        ItemBeu.CheckState = CheckState.Indeterminate
        ItemUni.Checked = False
        ItemAscii.Checked = False
        ItemUtf8.Checked = False
        ItemUtf7.Checked = False
        ItemUtf32.Checked = False
        ItemANSI.Checked = False
        enc = Encoding.BigEndianUnicode
    End Sub

    Private Sub MakeUtf32(ByVal sender As Object, ByVal e As EventArgs)
        ItemUtf32.Checked = True
        ItemUtf32.CheckState = CheckState.Indeterminate
        ItemUni.Checked = False
        ItemAscii.Checked = False
        ItemUtf8.Checked = False
        ItemUtf7.Checked = False
        ItemANSI.Checked = False
        ItemBeu.Checked = False
        enc = Encoding.UTF32
    End Sub

    ''' <summary>
    ''' "Add to favorites" is only possible when the tab has a file path; the same result is
    ''' returned.
    ''' </summary>
    Private Function CheckAdd() As Boolean
        If cur IsNot Nothing Then
            RightAddFavs.Enabled = True
            Return True
        Else
            RightAddFavs.Enabled = False
            Return False
        End If
    End Function

    ''' <summary>
    ''' Rebuilds the Favorites menu from scratch on each call and returns True only when entries are
    ''' listed. A missing fav.ini returns False and leaves the menu untouched.
    ''' </summary>
    Private Function CheckFavs() As Boolean
        If File.Exists(app + "\fav.ini") Then
            ' The count includes the "[Fav]" header, so entries f1 to f(lines-1) are read: a
            ' header and 3 entries give 4 lines and keys f1 to f3. Only the header, with or without
            ' its line feed, shows No Items. Keys are read as contiguous, which holds because
            ' AddtoFav fills the first free key.
            Dim lines As Long = CountLines(app + "\fav.ini", True)
            Dim fav As New IniFile(app + "\fav.ini")
            If lines <= 1 Then
                FavMenu.DropDownItems.Clear()
                ' Clear removes NoFavItem too, so it is added back as the only item.
                FavMenu.DropDownItems.Add(NoFavItem)
                NoFavItem.Visible = True
                Return False
            Else
                NoFavItem.Visible = False
                FavMenu.DropDownItems.Clear()
                For i As Integer = 1 To CInt(lines - 1)
                    Dim f As String = fav.IniRead("Fav", "f" + i.ToString)
                    Dim fave As New ToolStripMenuItem()
                    ' The menu shows only the file name. The full path is kept in the tooltip, and
                    ' OpenFav reads it from there.
                    fave.Text = System.IO.Path.GetFileName(f)
                    fave.ToolTipText = f
                    AddHandler fave.Click, AddressOf OpenFav
                    FavMenu.DropDownItems.Add(fave)
                Next i
                Return True
            End If
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The sender is always an item built by CheckFavs, so its tooltip holds the full path.
    ''' </summary>
    Private Sub OpenFav(ByVal sender As Object, ByVal e As EventArgs)
        Dim f As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
        OpenFile(f.ToolTipText)
    End Sub

    ''' <summary>
    ''' Writes to the first empty key. With f1 and f2 set, cur goes to f3. Existing entries are not
    ''' checked, so adding the same file twice lists it twice.
    ''' </summary>
    Private Sub AddtoFav(ByVal sender As Object, ByVal e As EventArgs)
        Dim i As Integer = 1
        Dim fav As New IniFile(app + "\fav.ini")
        While fav.IniRead("Fav", "f" + i.ToString) <> ""
            i += 1
        End While
        fav.IniWrite("Fav", "f" + i.ToString, cur)
        CheckFavs()
        CheckAdd()
    End Sub

    Private Sub ClearFavs(ByVal sender As Object, ByVal e As EventArgs)
        ' Leaves only the section header, which CheckFavs reads as no entries.
        Dim fav As New StreamWriter(app + "\fav.ini")
        fav.Write("[Fav]")
        fav.Close()
        CheckFavs()
        CheckAdd()
    End Sub

    ''' <summary>
    ''' The menu text is the plugin name, which UseClug matches against the ipi array; with
    ''' duplicate names the first match in ipi is used.
    ''' </summary>
    Private Function Register(ByVal plugin As IPlugin) As Boolean Implements IPluginHost.Register
        Dim tsm As New ToolStripMenuItem()
        tsm.Text = plugin.Name
        AddHandler tsm.Click, AddressOf LoadClug
        ClugsMenu.DropDownItems.Add(tsm)
        ' Once any plugin registers, the Clugs menu is made visible.
        ClugsMenu.Visible = True
        Return True
    End Function

    ''' <summary>
    ''' The clicked item is kept in the field s because UseClug takes no parameters. Cross-thread
    ''' checks are turned off before UseClug reads Box on the worker thread.
    ''' </summary>
    Private Sub LoadClug(ByVal sender As Object, ByVal e As EventArgs)
        s = sender
        CheckForIllegalCrossThreadCalls = False
        Dim th As New Thread(AddressOf UseClug)
        th.Start()
    End Sub

    ''' <summary>
    ''' Gives the matched plugin a snapshot of the editor, as plain text and as RTF, plus cur, which
    ''' can be Nothing, before showing it.
    ''' </summary>
    Private Sub UseClug()
        Dim t As ToolStripMenuItem = DirectCast(s, ToolStripMenuItem)
        For i As Integer = 0 To ipi.Length - 1
            If ipi(i) IsNot Nothing AndAlso ipi(i).Name = t.Text Then
                ipi(i).ctxt = Box.Text
                ipi(i).path = cur
                ipi(i).rich = Box.Rtf
                ipi(i).Show()
                Exit For
            End If
        Next
    End Sub

    Private Sub CloseTab(ByVal sender As Object, ByVal e As EventArgs)
        If MainTabs.SelectedTab IsNot Nothing Then
            Dim dr As DialogResult = CloseDlg()
            If dr = DialogResult.Yes OrElse dr = DialogResult.No Then
                MainTabs.TabPages.Remove(MainTabs.SelectedTab)
            End If
            UpdLine(Nothing, Nothing)
            If MainTabs.SelectedTab Is Nothing Then
                CurLine.Text = "Line 0/0"
            End If
            CheckComp()
        End If
    End Sub

    ''' <summary>
    ''' One CloseDlg answer decides for all tabs at once.
    ''' </summary>
    Private Sub CloseAll(ByVal sender As Object, ByVal e As EventArgs)
        Dim dr As DialogResult = CloseDlg()
        If dr = DialogResult.Yes OrElse dr = DialogResult.No Then
            MainTabs.TabPages.Clear()
        End If
        CurLine.Text = "Line 0/0"
        CheckComp()
    End Sub

    ''' <summary>
    ''' Box is shared, so its content, caret and path must be copied into the leaving TabP before
    ''' TabChanged loads another page. Content is stored as Rtf or Text according to the current
    ''' mode, and isrtf records which.
    ''' </summary>
    Private Sub TDesel(ByVal sender As Object, ByVal e As TabControlCancelEventArgs)
        Dim s As TabP = DirectCast(e.TabPage, TabP)
        If s IsNot Nothing Then
            Try
                If rtf Then
                    s.isrtf = True
                    s.TBText = Box.Rtf
                Else
                    s.isrtf = False
                    s.TBText = Box.Text
                End If

            Catch
            End Try
            s.start = Box.SelectionStart
            s.Path = cur
        End If
        CheckComp()
    End Sub

    Private Sub TabChanged(ByVal sender As Object, ByVal e As TabControlEventArgs)
        Dim s As TabP = DirectCast(e.TabPage, TabP)
        ' Undo history is cleared first so undo cannot bring back the previous tab's text.
        Box.ClearUndo()
        If MainTabs.TabPages.Count > 0 Then
            s.Controls.Add(Box)
        End If
        If s IsNot Nothing Then
            Try
                ' Stored text is first loaded as RTF. If RichTextBox rejects it as not valid RTF,
                ' it is loaded as plain text.
                Box.Rtf = s.TBText
            Catch
                Box.Text = s.TBText
            End Try
        Else
            Box.Text = ""
        End If
        If MainTabs.SelectedTab IsNot Nothing Then
            Me.Text = MainTabs.SelectedTab.Text + Txt
            cur = s.Path
            nt = True
            If s.isrtf Then
                ViewRTF(Nothing, Nothing)
            Else
                ViewDev(Nothing, Nothing)
            End If
            If cur IsNot Nothing Then
                cf = Path.GetFileName(cur)
            Else
                cf = "New File"
            End If
            ' cf is "New File" when the tab has no path. The "*" mark uses the same orig
            ' comparison as TChange.
            If (rtf AndAlso s.orig <> Box.Rtf) OrElse (Not rtf AndAlso s.orig <> Box.Text) Then
                Me.Text = cf + "*" + Txt
            Else
                Me.Text = cf + Txt
            End If
            Box.SelectionStart = s.start
        Else
            Me.Text = "No File" + Txt
        End If
        LNum.Invalidate()
        TChange(Nothing, Nothing)
        CheckComp()
        CheckAdd()
    End Sub

    ''' <summary>
    ''' At least one line-end item stays checked. If CR is off, LF is forced back on and lend is
    ''' unchanged. With CR on, LF on gives CRLF and LF off gives CR alone.
    ''' </summary>
    Private Sub LFclick(ByVal sender As Object, ByVal e As EventArgs)
        If Not LineCR.Checked Then
            LineLF.Checked = True
        Else
            If LineLF.Checked Then
                lf = True
                lend = vbCrLf
            Else
                lf = False
                lend = vbCr
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirror of LFclick. With LF on, CR on gives CRLF and CR off gives LF alone.
    ''' </summary>
    Private Sub CRclick(ByVal sender As Object, ByVal e As EventArgs)
        If Not LineLF.Checked Then
            LineCR.Checked = True
        Else
            If LineCR.Checked Then
                cr = True
                lend = vbCrLf
            Else
                cr = False
                lend = vbLf
            End If
        End If
    End Sub

    Private Sub InsD(ByVal sender As Object, ByVal e As EventArgs)
        ' Replaces the selection with a space and the current culture's long date.
        Box.SelectedText = " " + DateTime.Now.ToString("D")
    End Sub

    Private Sub InsT(ByVal sender As Object, ByVal e As EventArgs)
        ' TimeSpan formatting gives hh:mm:ss followed by a seven-digit fraction.
        Box.SelectedText = " " + DateTime.Now.TimeOfDay.ToString()
    End Sub

    Private Sub InsUTC(ByVal sender As Object, ByVal e As EventArgs)
        ' Current UTC time in the culture's general date and time format.
        Box.SelectedText = " " + DateTime.UtcNow.ToString()
    End Sub

    ''' <summary>
    ''' The dialog text follows the RTF escape \', which RTF reads as a two-digit hex code for one
    ''' character. Text that fails to insert shows an error. Afterwards the character at the caret
    ''' is reset to Box.Font, and the caret is placed one past the original start.
    ''' </summary>
    Private Sub InsSpecial(ByVal sender As Object, ByVal e As EventArgs)
        Dim asciiDlg As New ASCII()
        If asciiDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim start As Integer = Box.SelectionStart + 1
            Try
                Box.InsertTextAsRtf("\'" + asciiDlg.ASCIIcode.Text)
            Catch
                MessageBox.Show("Invalid input into field", "ASCII Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Box.Select(Box.SelectionStart, 1)
            Box.SelectionFont = Box.Font
            Box.Select(start, 0)
        End If
    End Sub

    ''' <summary>
    ''' File drops are refused over the text box itself, while DEnter accepts them as copies on its
    ''' own control.
    ''' </summary>
    Private Sub BoxEnt(ByVal sender As Object, ByVal e As DragEventArgs)
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub DEnter(ByVal sender As Object, ByVal e As DragEventArgs)
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Only the first dropped file is opened. Errors go to Trace output, which the TRACE constant
    ''' at the top keeps compiled in.
    ''' </summary>
    Private Sub DDrop(ByVal sender As Object, ByVal e As DragEventArgs)
        Try
            Dim d As Array = DirectCast(e.Data.GetData(DataFormats.FileDrop), System.Array)
            If d IsNot Nothing Then
                Dim f As String = d.GetValue(0).ToString()
                OpenFile(f)
                Activate()
            End If
        Catch ex As Exception
            Trace.WriteLine("Drag/Drop Error: " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the current content to app\tmp under the name cf, overwriting any earlier copy. In
    ''' RTF mode the file holds RTF markup.
    ''' </summary>
    Private Sub SaveCur(ByVal sender As Object, ByVal e As EventArgs)
        If (Not Directory.Exists(app + "\tmp")) Then
            Directory.CreateDirectory(app + "\tmp")
        End If
        Dim w As New StreamWriter(app + "\tmp\" + cf)
        If rtf Then
            w.Write(Box.Rtf)
        Else
            w.Write(Box.Text)
        End If
        w.Close()
    End Sub

    ''' <summary>
    ''' num indexes the area table, so valid values are 0 to 15. For example, num 4 gives the
    ''' caption "Open File Error" and "(4)" in the message.
    ''' </summary>
    Private Overloads Shared Sub [Error](ByVal msg As String, ByVal num As Integer)
        Dim area() As String = New String() {"Global", "Cadl", "Dasyn", "Line Count", "Open File", "Updater", "Font Selection", "Font Size", "Insert Image", "Upload", "Download", "Help File", "Save File", "Clug Load", "Clug Activate", "Synolor Load"}
        MessageBox.Show("Caditor has encountered an error (" + num.ToString() + ")" + ControlChars.Lf + ControlChars.Lf + msg, area(num) + " Error", MessageBoxButtons.OK, MessageBoxIcon.[Error])
    End Sub

End Class
