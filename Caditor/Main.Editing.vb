Imports System.IO

Partial Public Class Main

#Region "Edit"
    Private Sub Undo(ByVal sender As Object, ByVal e As EventArgs)
        Box.Undo()
    End Sub

    Private Sub Redo(ByVal sender As Object, ByVal e As EventArgs)
        Box.Redo()
    End Sub

    Private Sub Cut(ByVal sender As Object, ByVal e As EventArgs)
        Box.Cut()
    End Sub

    Private Sub Copy(ByVal sender As Object, ByVal e As EventArgs)
        Box.Copy()
    End Sub

    Private Sub Paste(ByVal sender As Object, ByVal e As EventArgs)
        Box.Paste()
    End Sub

    Private Sub Delete(ByVal sender As Object, ByVal e As EventArgs)
        Box.SelectedText = ""
    End Sub

    Private Sub SelectAll(ByVal sender As Object, ByVal e As EventArgs)
        Box.SelectAll()
    End Sub

    Private Sub ToUpper(ByVal sender As Object, ByVal e As EventArgs)
        Box.SelectedText = Box.SelectedText.ToUpper()
    End Sub

    Private Sub ToLower(ByVal sender As Object, ByVal e As EventArgs)
        Box.SelectedText = Box.SelectedText.ToLower()
    End Sub

    ''' <summary>
    ''' The edit items act on the box. While another control, such as FindBox, has the focus they
    ''' are off, so their shortcut keys reach that control.
    ''' </summary>
    Private Sub EnEdit(ByVal sender As Object, ByVal e As EventArgs)
        SetEdit(True)
    End Sub

    Private Sub DiEdit(ByVal sender As Object, ByVal e As EventArgs)
        SetEdit(False)
    End Sub

    Private Sub SetEdit(ByVal state As Boolean)
        ItemUndo.Enabled = state : ItemRedo.Enabled = state : ItemCut.Enabled = state : ItemCopy.Enabled = state
        ItemPaste.Enabled = state : ItemDelete.Enabled = state : ItemSAll.Enabled = state
    End Sub

    Private Sub Replace(ByVal sender As Object, ByVal e As EventArgs)
        ' Modeless, so the find bar can select the next match while the dialog stays open.
        Dim r As New SReplace(Box, Box.SelectedText)
        r.Show(Me)
    End Sub
#End Region

#Region "Find bar"
    Private Sub ShowFind(ByVal sender As Object, ByVal e As EventArgs)
        FindPanel.Visible = Not FindPanel.Visible
        FindLbl.Checked = FindPanel.Visible
        If FindPanel.Visible Then FindBox.Focus()
    End Sub

    ''' <summary>
    ''' Enter finds the next match after the selection, or the one before it with SUp, and wraps
    ''' round the text once before saying that there is none.
    ''' </summary>
    Private Sub FindPress(ByVal sender As Object, ByVal e As KeyEventArgs)
        If e.KeyCode <> Keys.Enter OrElse FindBox.Text = "" Then Exit Sub
        e.SuppressKeyPress = True
        sTxt = FindBox.Text
        Dim opt As RichTextBoxFinds = RichTextBoxFinds.None
        If SCase.Checked Then opt = opt Or RichTextBoxFinds.MatchCase
        If SWhole.Checked Then opt = opt Or RichTextBoxFinds.WholeWord
        Dim at As Integer
        If SUp.Checked Then
            opt = opt Or RichTextBoxFinds.Reverse
            at = Box.Find(sTxt, 0, Box.SelectionStart, opt)
            If at < 0 Then at = Box.Find(sTxt, 0, Box.TextLength, opt)
        Else
            at = Box.Find(sTxt, Box.SelectionStart + Box.SelectionLength, opt)
            If at < 0 Then at = Box.Find(sTxt, 0, opt)
        End If
        If at < 0 Then
            MessageBox.Show("Cannot find '" + sTxt + "'.", "Find", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' Mono's Find does not select the match itself.
            Box.Select(at, sTxt.Length)
        End If
    End Sub

    Private Sub FindBHov(ByVal sender As Object, ByVal e As EventArgs)
        FindBox.BackColor = Color.White
    End Sub

    Private Sub FindBLv(ByVal sender As Object, ByVal e As EventArgs)
        FindBox.BackColor = Color.FromArgb(240, 240, 255)
    End Sub

    Private Sub CloseHvr(ByVal sender As Object, ByVal e As EventArgs)
        SClose.BackColor = Color.LightSteelBlue
    End Sub

    Private Sub CloseLeave(ByVal sender As Object, ByVal e As EventArgs)
        SClose.BackColor = Color.SteelBlue
    End Sub
#End Region

#Region "Modes"
    ''' <summary>
    ''' Rich text becomes plain here. rtfdev asks for a notice first, which nt silences once, while a
    ''' tab or a file is loaded.
    ''' </summary>
    Private Sub ViewDev(ByVal sender As Object, ByVal e As EventArgs)
        If rtf Then
            If Not nt AndAlso i.IniRead("editor", "rtfdev") <> "no" Then
                MessageBox.Show("Rich text formatting is removed in Developer mode.", "Developer Mode", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            Dim t As String = Box.Text
            Box.Clear()
            Box.Text = t
        End If
        nt = False
        rtf = False
        RTFbar.Hide()
        DevBar.Visible = stb
        DevMenu.Visible = True
        LNum.Visible = ld
        ItemRTF.Checked = False
        ItemDev.CheckState = CheckState.Indeterminate
        ItemPrint.Enabled = True
        Box.WordWrap = i.IniRead("editor", "wwd") = "yes"
        Daref()
        CheckComp()
    End Sub

    Private Sub ViewRTF(ByVal sender As Object, ByVal e As EventArgs)
        nt = False
        rtf = True
        DevBar.Hide()
        RTFbar.Visible = stb
        DevMenu.Visible = False
        LNum.Visible = lr
        ItemDev.Checked = False
        ItemRTF.CheckState = CheckState.Indeterminate
        ItemPrint.Enabled = False
        Box.WordWrap = i.IniRead("editor", "wwr") = "yes"
        Daref()
        CheckComp()
    End Sub
#End Region

#Region "Rich text bar"
    ''' <summary>
    ''' UpdLine sets the face and size boxes from each new selection; the selection is only changed
    ''' when they differ from its font.
    ''' </summary>
    Private Sub TUpdated(ByVal sender As Object, ByVal e As EventArgs)
        family = FontFace.Text
        Try
            If family <> Box.SelectionFont.FontFamily.Name Then Box.SelectionFont = New Font(family, Box.SelectionFont.Size, Box.SelectionFont.Style)
        Catch ex As Exception
            [Error](ex.Message, 6)
        End Try
    End Sub

    Private Sub UpdFSize(ByVal sender As Object, ByVal e As EventArgs)
        Try
            fsize = CSng(FontSize.Text)
            If fsize <> Box.SelectionFont.Size Then Box.SelectionFont = New Font(Box.SelectionFont.FontFamily, fsize, Box.SelectionFont.Style)
        Catch ex As Exception
            [Error](ex.Message, 7)
        End Try
    End Sub

    ''' <summary>Enter applies a size typed into the box.</summary>
    Private Sub PressFont(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If e.KeyChar = ControlChars.Cr Then
            e.Handled = True
            UpdFSize(Nothing, Nothing)
        End If
    End Sub

    ' Bold, italic and underline check themselves on click; UpdLine checks all four from the
    ' selection, so the buttons give the selection's new style.
    Private Sub MakeBold(ByVal sender As Object, ByVal e As EventArgs)
        SetStyle()
    End Sub

    Private Sub MakeItalic(ByVal sender As Object, ByVal e As EventArgs)
        SetStyle()
    End Sub

    Private Sub MakeUnder(ByVal sender As Object, ByVal e As EventArgs)
        SetStyle()
    End Sub

    Private Sub MakeStrike(ByVal sender As Object, ByVal e As EventArgs)
        StrikeButton.Checked = Not StrikeButton.Checked
        SetStyle()
    End Sub

    Private Sub SetStyle()
        bold = If(BoldButton.Checked, FontStyle.Bold, FontStyle.Regular)
        italic = If(ItalicButton.Checked, FontStyle.Italic, FontStyle.Regular)
        under = If(UnderlineButton.Checked, FontStyle.Underline, FontStyle.Regular)
        strike = If(StrikeButton.Checked, FontStyle.Strikeout, FontStyle.Regular)
        ' A selection of mixed fonts has no SelectionFont to restyle.
        If Box.SelectionFont Is Nothing Then Exit Sub
        Box.SelectionFont = New Font(Box.SelectionFont, bold Or italic Or under Or strike)
        ' Mono redraws only the first line of a longer selection by itself.
        Box.Invalidate()
    End Sub

    Private Sub MakeLeft(ByVal sender As Object, ByVal e As EventArgs)
        align = Global.TextAlign.Left
        Box.SelectionAlignment = align
    End Sub

    Private Sub MakeCenter(ByVal sender As Object, ByVal e As EventArgs)
        align = Global.TextAlign.Center
        Box.SelectionAlignment = align
    End Sub

    Private Sub MakeRight(ByVal sender As Object, ByVal e As EventArgs)
        align = Global.TextAlign.Right
        Box.SelectionAlignment = align
    End Sub

    Private Sub MakeJust(ByVal sender As Object, ByVal e As EventArgs)
        align = Global.TextAlign.Justify
        Box.SelectionAlignment = align
    End Sub

    Private Sub ChooseColor(ByVal sender As Object, ByVal e As EventArgs)
        If FntClrDlg.ShowDialog() = DialogResult.OK Then
            Box.SelectionColor = FntClrDlg.Color
        End If
    End Sub

    ''' <summary>
    ''' The picture goes in as PNG data in an RTF \pict group. picw and pich give its size in
    ''' pixels, picwgoal and pichgoal in twips (15 to a pixel at 96 dpi).
    ''' </summary>
    Private Sub AddImg(ByVal sender As Object, ByVal e As EventArgs)
        Dim d As New OpenFileDialog()
        d.Filter = "Images|*.png;*.jpg;*.jpeg;*.gif;*.bmp|All Files|*.*"
        If d.ShowDialog() = DialogResult.OK Then
            Try
                Dim img As Image = Image.FromFile(d.FileName)
                Dim ms As New MemoryStream()
                img.Save(ms, Imaging.ImageFormat.Png)
                Box.SelectedRtf = "{\rtf1{\pict\pngblip\picw" + img.Width.ToString() + "\pich" + img.Height.ToString() + "\picwgoal" + (img.Width * 15).ToString() + "\pichgoal" + (img.Height * 15).ToString() + " " + BitConverter.ToString(ms.ToArray()).Replace("-", "") + "}}"
            Catch ex As Exception
                [Error](ex.Message, 8)
            End Try
        End If
    End Sub
#End Region

    Private Sub SyntaxBox(ByVal sender As Object, ByVal e As EventArgs)
        Dim d As New GetDa()
        If d.ShowDialog() = DialogResult.OK Then
            Daref()
        End If
    End Sub

End Class
