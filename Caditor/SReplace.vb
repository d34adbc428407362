' A find-and-replace dialog that works on the Dasyn.Dabox it is given, with the find box
' prefilled. Both buttons get their pattern from GetRegExpression, which treats the find text as
' literal, wildcard or regex and applies the whole-word and case options. If the pattern is
' invalid, that function returns Nothing and the action stops. Replace All rewrites the whole text
' and puts the caret offset back. Replace changes the current selection only when all of it
' matches.
Imports System.Text.RegularExpressions

Public Class SReplace
  Inherits Dena.Snow
  ''' <summary>
  ''' Holds the box's RTF as it was at construction, and no handler here updates it afterwards.
  ''' </summary>
  Public result As String

  Private dab As Dasyn.Dabox

  Public Sub New(ByVal da As Dasyn.Dabox, ByVal txt As String)

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    result = da.Rtf
    dab = da
    findbox.Text = txt

    'Dena
    Dim inif = New IniFile(Application.StartupPath & "\cad.ini")
    MyBase.FormStyleName = inif.IniRead("global", "dena")
    Try
      Dena.Style.Load(System.Windows.Forms.Application.StartupPath & "\dena.cthm")
      If MyBase.FormStyleName = "" OrElse MyBase.FormStyleName = "Default" OrElse MyBase.FormStyleName = "Windows 2K" Then Throw New Exception
      MyBase.UseFormStyleManager = True
      MyBase.EnableNCPaint = True
    Catch ex As Exception
      MyBase.UseFormStyleManager = False
      If MyBase.FormStyleName = "Windows 2K" Then
        MyBase.EnableNCPaint = False
      Else
        MyBase.EnableNCPaint = True
      End If
    End Try
  End Sub

  Private Function CheckEmp() As Boolean
    If findbox.Text = "" Then
      MessageBox.Show("Please enter the text to search for.", "Empty TextBox", MessageBoxButtons.OK, MessageBoxIcon.Error)
      Return False
    Else
      Return True
    End If
  End Function

  Private Sub ReplaceAll(ByVal sender As Object, ByVal e As EventArgs) Handles repallbtn.Click
    If CheckEmp() Then
      Dim rx As Regex = GetRegExpression()
      If rx Is Nothing Then Return

      Dim pos As Integer = dab.SelectionStart

      ' Plain text is put in as typed, as Replace does, so "$" takes no substitution there.
      Dim newstr As String = rx.Replace(dab.Text, If(useregex.Checked OrElse usewild.Checked, repbox.Text, repbox.Text.Replace("$", "$$")))

      ' A change in the text is the only sign that something matched, so replacing a match with
      ' identical text reports "Cannot find".
      If dab.Text <> newstr Then
        dab.Text = newstr
        MessageBox.Show("Search and Replace complete. ", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        dab.SelectionStart = pos
      Else
        MessageBox.Show(String.Format("Cannot find '{0}'.   ", findbox.Text), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
      End If
      dab.Focus()
    End If
  End Sub

  Private Sub Replace(ByVal sender As Object, ByVal e As EventArgs) Handles repbtn.Click
    If CheckEmp() Then
      Dim rx As Regex = GetRegExpression()
      If rx Is Nothing Then Return
      Dim found As Match = rx.Match(dab.SelectedText)

      If found.Success Then
        ' Only a selection that is entirely the match gets replaced, so searching "cat" with
        ' "cats" selected leaves the text alone. The replacement is inserted literally, without $
        ' substitution.
        If found.Value = dab.SelectedText Then
          dab.SelectedText = repbox.Text
        End If
      End If
    End If
  End Sub

  Private Function GetRegExpression() As Regex
    Dim findString As String = findbox.Text

    If Not (useregex.Checked) Then
      If (usewild.Checked) Then
        ' For example, "c*t?" becomes "\bc\w*t\w\b", where * and ? stand only for word characters
        ' and the match must begin and end at word boundaries.
        findString = findString.Replace("*", "\w*")
        findString = findString.Replace("?", "\w")
        findString = String.Format("{0}{1}{0}", "\b", findString)
      Else
        findString = Regex.Escape(findString)
      End If
    End If

    If (MatchWhole.Checked) Then
      ' With wildcards this adds a second pair of \b, which matches the same as a single pair.
      findString = String.Format("{0}{1}{0}", "\b", findString)
    End If

    ' A pattern that is not valid is reported and gives Nothing.
    Try
      If CaseSen.Checked Then
        Return New Regex(findString)
      Else
        Return New Regex(findString, RegexOptions.IgnoreCase)
      End If
    Catch ex As ArgumentException
      MessageBox.Show(ex.Message, "Invalid Pattern", MessageBoxButtons.OK, MessageBoxIcon.Error)
      Return Nothing
    End Try
  End Function

End Class
