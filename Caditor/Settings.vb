' Shows and saves the editor's preferences, kept in cad.ini in the program folder. The constructor
' reads the stored theme name to decide how the form draws itself. The Load handler fills the
' language list from the cadl folder's .cadl files and the theme list from the style manager, then
' sets each control from its INI key. ApplySett, run by both the Apply and OK buttons, writes
' every control back. Each handler opens its own IniFile on the same path, so no state is shared
' between them except the controls.
Imports System.Text.RegularExpressions
Imports System.IO

Public Partial Class Settings
    Inherits Dena.Snow
    ''' <summary>
    ''' Reads [global] dena to choose the form style. Any failure to load dena.cthm, or a name of
    ''' "", "Default" or "Windows 2K", falls into the Catch branch.
    ''' </summary>
    Public Sub New()

        '//Load form Contents
        InitializeComponent()

        '//Feed variables to function
        Dim INI As IniFile = New IniFile(Application.StartupPath + "\cad.ini")
        Me.FormStyleName = INI.IniRead("global", "dena")

        '//Apply form theme
        Try
            Dena.Style.Load(Application.StartupPath + "\dena.cthm")

            ' These three throws only jump to the Catch below. They turn the style manager off for
            ' the built-in looks, the same as a failed style load.
            If Me.FormStyleName = "" Then Throw New Exception
            If Me.FormStyleName = "Default" Then Throw New Exception
            If Me.FormStyleName = "Windows 2K" Then Throw New Exception
            Me.UseFormStyleManager = True
            Me.EnableNCPaint = True
        Catch
            Me.UseFormStyleManager = False

            ' In the fallback only "Windows 2K" turns off non-client painting. For example,
            ' "Default" ends with UseFormStyleManager False and EnableNCPaint True.
            If Me.FormStyleName = "Windows 2K" Then
                Me.EnableNCPaint = False
            Else
                Me.EnableNCPaint = True
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Fills the lists first, because the SelectedItem assignments below can only select items
    ''' already present.
    ''' </summary>
    Private Sub Settings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '//Load languages from cadl dir
        If Directory.Exists(Application.StartupPath + "\cadl") Then
            Dim CADLdir As DirectoryInfo = New DirectoryInfo(Application.StartupPath + "\cadl")
            ' Only the file names without extension are listed. For example, cadl\French.cadl
            ' appears as French, and ApplySett saves that text as [global] lang.
            For Each CadlFile As FileInfo In CADLdir.GetFiles("*.cadl")
                LangBox.Items.Add(Path.GetFileNameWithoutExtension(CadlFile.FullName))
            Next CadlFile
        End If

        '//Load themes from the style manager
        Me.bTheme.Items.AddRange(Dena.Style.GetStyleNames())

        '//Select current items in the Lang and Dena comboboxes (if it exists)
        Dim INI As IniFile = New IniFile(Application.StartupPath + "\cad.ini")
        ' "Default" is assigned first so that a stored name missing from the list leaves "Default"
        ' selected.
        Me.LangBox.SelectedItem = "Default"
        Me.LangBox.SelectedItem = INI.IniRead("global", "lang")

        Me.bTheme.SelectedItem = "Default"
        Me.bTheme.SelectedItem = INI.IniRead("global", "dena")
        ' There is no fallback here, unlike the two lists above.
        Me.SSBox.SelectedItem = INI.IniRead("startup", "state")

        ' Keys are tested with three different defaults. Some are on only for "yes", some are on
        ' unless "no", and this one is on for "yes" or an empty value.
        If INI.IniRead("startup", "splash") = "yes" OrElse INI.IniRead("startup", "splash") = "" Then
            Me.ShowSplash.Checked = True
        Else
            Me.ShowSplash.Checked = False
        End If

        ' Any value but "no" checks the box, including an empty value.
        If INI.IniRead("startup", "updater") <> "no" Then
            Me.Updates.Checked = True
        Else
            Me.Updates.Checked = False
        End If

        If INI.IniRead("startup", "srtf") = "yes" Then
            Me.StartRtf.Checked = True
        Else
            Me.StartRtf.Checked = False
        End If

        If INI.IniRead("startup", "usage") <> "no" Then
            Me.usageb.Checked = True
        Else
            Me.usageb.Checked = False
        End If

        If INI.IniRead("editor", "wwd") = "yes" Then
            Me.WWDBtn.Checked = True
        Else
            Me.WWDBtn.Checked = False
        End If

        If INI.IniRead("editor", "wwr") = "yes" OrElse INI.IniRead("editor", "wwr") = "" Then
            Me.WWRBtn.Checked = True
        Else
            Me.WWRBtn.Checked = False
        End If

        If INI.IniRead("editor", "lnum") <> "no" Then
            Me.LineDBox.Checked = True
        Else
            Me.LineDBox.Checked = False
        End If

        If INI.IniRead("editor", "lnrtf") <> "no" Then
            Me.LNrtf.Checked = True
        Else
            Me.LNrtf.Checked = False
        End If

        If INI.IniRead("editor", "rtl") = "yes" Then
            Me.RtL.Checked = True
        Else
            Me.RtL.Checked = False
        End If

        ' The test is written the other way round, but the rule is the same: the box is checked
        ' unless the value is "no".
        If INI.IniRead("editor", "rtfdev") = "no" Then
            Me.NotifyBox.Checked = False
        Else
            Me.NotifyBox.Checked = True
        End If
        If INI.IniRead("editor", "warnt") = "yes" Then
            Me.WarnTabs.Checked = True
        Else
            Me.WarnTabs.Checked = False
        End If
        ' These four keys only move a box away from its designer state when they match. Any other
        ' value keeps the state set in the designer.
        If INI.IniRead("global", "stool") = "no" Then
            sTbars.Checked = False
        End If
        If INI.IniRead("global", "ssts") = "no" Then
            sStatus.Checked = False
        End If
        If INI.IniRead("recent", "pause") = "yes" Then
            PauseRec.Checked = True
        End If
        ' The build and output boxes are disabled by the same rule dCcheck applies when the box is
        ' toggled.
        If INI.IniRead("misc", "dcomp") = "yes" Then
            dCompiler.Checked = True
            cBox.Enabled = False
            runBox.Enabled = False
        End If

        '//Remember, when writing to cad.ini, to replace \r\n with \n
        '//when reading, replace \n with \r\n again.
        cBox.Text = INI.IniRead("misc", "build").Replace("\n", vbCrLf)

        runBox.Text = INI.IniRead("misc", "out").Replace("\n", vbCrLf)

        If INI.IniRead("dasyn", "usesyn") = "yes" Then
            Me.EnSyn.Checked = True
        Else
            Me.EnSyn.Checked = False
        End If
        If INI.IniRead("dasyn", "useaut") = "yes" Then
            Me.EnAut.Checked = True
        Else
            Me.EnAut.Checked = False
        End If
        If INI.IniRead("dasyn", "keybold") = "yes" Then
            Me.KeyBold.Checked = True
        Else
            Me.KeyBold.Checked = False
        End If
        Try
            ' Convert.ToInt32 throws on text that is not a number, and SelectedIndex throws when
            ' the value is out of range. The first failure skips every later line. For example, a
            ' bad "str" leaves Str, Num and Comm at their designer values.
            Me.Key.SelectedIndex = Convert.ToInt32(INI.IniRead("dasyn", "key"))
            Me.Func.SelectedIndex = Convert.ToInt32(INI.IniRead("dasyn", "func"))
            Me.Str.SelectedIndex = Convert.ToInt32(INI.IniRead("dasyn", "str"))
            Me.Num.SelectedIndex = Convert.ToInt32(INI.IniRead("dasyn", "num"))
            Me.Comm.SelectedIndex = Convert.ToInt32(INI.IniRead("dasyn", "comm"))
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Apply and OK both save through ApplySett.
    ''' </summary>
    Private Sub ApplyBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyBtn.Click
        ApplySett()
    End Sub
    Private Sub OKbutton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKbutton.Click
        ApplySett()
    End Sub
    ''' <summary>
    ''' Keeps cBox and runBox editable only while dCompiler is unchecked.
    ''' </summary>
    Private Sub dCcheck(ByVal sender As Object, ByVal e As EventArgs) Handles dCompiler.CheckedChanged
        If Not dCompiler.Checked Then
            cBox.Enabled = True
            runBox.Enabled = True
        Else
            cBox.Enabled = False
            runBox.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Each checkbox is saved as an explicit "yes" or "no". After the first save, the empty-value
    ''' defaults used in Settings_Load no longer come into play.
    ''' </summary>
    Private Sub ApplySett()
        Dim INI As IniFile = New IniFile(Application.StartupPath + "\cad.ini")
        ' Stores the visible item text, the same text Settings_Load matches through SelectedItem.
        INI.IniWrite("global", "lang", LangBox.SelectedItem.ToString())
        INI.IniWrite("global", "dena", bTheme.SelectedItem.ToString())
        INI.IniWrite("startup", "state", SSBox.SelectedItem.ToString())

        If ShowSplash.Checked Then
            INI.IniWrite("startup", "splash", "yes")
        Else
            INI.IniWrite("startup", "splash", "no")
        End If
        If StartRtf.Checked Then
            INI.IniWrite("startup", "srtf", "yes")
        Else
            INI.IniWrite("startup", "srtf", "no")
        End If
        If Updates.Checked Then
            INI.IniWrite("startup", "updater", "yes")
        Else
            INI.IniWrite("startup", "updater", "no")
        End If
        If usageb.Checked Then
            INI.IniWrite("startup", "usage", "yes")
        Else
            INI.IniWrite("startup", "usage", "no")
        End If
        If WWDBtn.Checked Then
            INI.IniWrite("editor", "wwd", "yes")
        Else
            INI.IniWrite("editor", "wwd", "no")
        End If
        If WWRBtn.Checked Then
            INI.IniWrite("editor", "wwr", "yes")
        Else
            INI.IniWrite("editor", "wwr", "no")
        End If
        If LineDBox.Checked Then
            INI.IniWrite("editor", "lnum", "yes")
        Else
            INI.IniWrite("editor", "lnum", "no")
        End If
        If LNrtf.Checked Then
            INI.IniWrite("editor", "lnrtf", "yes")
        Else
            INI.IniWrite("editor", "lnrtf", "no")
        End If
        If RtL.Checked Then
            INI.IniWrite("editor", "rtl", "yes")
        Else
            INI.IniWrite("editor", "rtl", "no")
        End If
        If NotifyBox.Checked Then
            INI.IniWrite("editor", "rtfdev", "yes")
        Else
            INI.IniWrite("editor", "rtfdev", "no")
        End If
        If WarnTabs.Checked Then
            INI.IniWrite("editor", "warnt", "yes")
        Else
            INI.IniWrite("editor", "warnt", "no")
        End If
        If sTbars.Checked Then
            INI.IniWrite("global", "stool", "yes")
        Else
            INI.IniWrite("global", "stool", "no")
        End If
        If sStatus.Checked Then
            INI.IniWrite("global", "ssts", "yes")
        Else
            INI.IniWrite("global", "ssts", "no")
        End If
        If PauseRec.Checked Then
            INI.IniWrite("recent", "pause", "yes")
        Else
            INI.IniWrite("recent", "pause", "no")
        End If

        If dCompiler.Checked Then
            INI.IniWrite("misc", "dcomp", "yes")
        Else
            INI.IniWrite("misc", "dcomp", "no")
        End If

        ' In VB "\n" is the two characters backslash and n, not a line break, so each multi-line
        ' command is stored on one INI line. For example, "make" + CRLF + "run" is saved as
        ' make\nrun. The pattern takes CRLF and LF alone, which Mono's text box puts between lines.
        Dim r As Regex = New Regex("\r?\n")

        INI.IniWrite("misc", "build", r.Replace(cBox.Text, "\n"))
        INI.IniWrite("misc", "out", r.Replace(runBox.Text, "\n"))

        If EnSyn.Checked Then
            INI.IniWrite("dasyn", "usesyn", "yes")
        Else
            INI.IniWrite("dasyn", "usesyn", "no")
        End If
        If EnAut.Checked Then
            INI.IniWrite("dasyn", "useaut", "yes")
        Else
            INI.IniWrite("dasyn", "useaut", "no")
        End If
        If KeyBold.Checked Then
            INI.IniWrite("dasyn", "keybold", "yes")
        Else
            INI.IniWrite("dasyn", "keybold", "no")
        End If
        ' The colour lists are saved as indexes, not text. They rely on the item order that the
        ' Load handler's SelectedIndex assignments read back, and -1 is stored when nothing is
        ' selected.
        INI.IniWrite("dasyn", "key", Key.SelectedIndex.ToString())
        INI.IniWrite("dasyn", "func", Func.SelectedIndex.ToString())
        INI.IniWrite("dasyn", "str", Str.SelectedIndex.ToString())
        INI.IniWrite("dasyn", "num", Num.SelectedIndex.ToString())
        INI.IniWrite("dasyn", "comm", Comm.SelectedIndex.ToString())
    End Sub
End Class
