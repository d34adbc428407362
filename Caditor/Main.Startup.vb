' Builds and starts the main editor window. The constructor sets up the toolbar renderers, and the
' Starting handler then reads cad.ini through ReadSett. Starting applies the startup, editor,
' global and Dasyn settings, loads plugins from the startup folder, fills the recent-file items,
' the Caxer tree and the font list, and opens the selected file if there is one. ReadSett either
' applies the language, word wrap, line endings and Dena style from an existing cad.ini, or writes
' default cad.ini and fav.ini files on first run. Daref and Dacheck rebuild the Dasyn highlighter
' from a .dsyn XML file and the [dasyn] keys, and GetCol turns the stored digits into colors. The
' cad.ini settings here all go through the field i, so the order of reads and writes inside
' Starting decides which setting wins.
Imports System.Text
Imports System.IO
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.Xml
Imports System.Text.RegularExpressions
'''<summary>The main form of the Caditor editor</summary>
Partial Class Main
  Inherits Dena.Snow
  Implements Clugs.IPluginHost
#Region "Declarations"
  ''' <summary>
  ''' Name of the current file, placed before Txt in the window title. It starts as "New File", and
  ''' Starting sets it to NewF when no file is selected.
  ''' </summary>
  Dim cf As String = "New File"
  ''' <summary>
  ''' Cleared when the Dena style is "Windows 2K" in ReadSett, or when [global] dena is "no" in
  ''' Starting.
  ''' </summary>
  Dim useDena As Boolean = True
  ''' <summary>
  ''' Set to False after [global] stool=no, at the same step that hides both toolbars.
  ''' </summary>
  Dim stb As Boolean = True
  ''' <summary>
  ''' ld and lr hold the [editor] lnum and lnrtf settings. Starting shows the LNum gutter from lr in
  ''' rich-text mode and from ld otherwise.
  ''' </summary>
  Dim ld As Boolean = True
  Dim lr As Boolean = True
  ''' <summary>
  ''' Set by Dacheck from [dasyn] useaut. It is False whenever Dasyn is off or the editor is in
  ''' rich-text mode.
  ''' </summary>
  Dim aut As Boolean = True
  ''' <summary>
  ''' Set from the [dasyn] keys in Starting and again by Dacheck, which clears it in rich-text mode.
  ''' </summary>
  Dim syn As Boolean = True
  ''' <summary>
  ''' Folder of the executable. cad.ini, fav.ini, dena.cthm, Synolor.dll, the cadl and dsyn folders
  ''' and the plugin DLLs are all looked up relative to it.
  ''' </summary>
  Dim app As String = Application.StartupPath
  ''' <summary>
  ''' cax builds and expands the CaxView tree through CreateTree and CaxExp.
  ''' </summary>
  Dim cax As New Custi.Caxer
  ''' <summary>
  ''' Settings store for cad.ini. It is constructed at field initialisation, before ReadSett checks
  ''' whether the file exists, so on first run it reads the file that ReadSett has just written.
  ''' </summary>
  Dim i As New IniFile(Application.StartupPath & "\cad.ini")
#Region "Line Endings"
  ''' <summary>
  ''' cr and lf mirror the [line] keys and the LineCR/LineLF check states, and lend is their
  ''' combination. For example, cr yes with lf no gives vbCr alone, and both no gives an empty
  ''' string.
  ''' </summary>
  Dim cr As Boolean = True
  Dim lf As Boolean = True
  Dim lend As String = vbCrLf
#End Region
  Dim sTxt As String = ""
  'Key Version
  Dim vs As String = Reflection.Assembly.GetExecutingAssembly.GetName.Version.Major.ToString & Reflection.Assembly.GetExecutingAssembly.GetName.Version.Minor.ToString & Reflection.Assembly.GetExecutingAssembly.GetName.Version.Build.ToString
  ''' <summary>
  ''' Major and minor joined by a dot, so version 1.2.3 gives "1.2". Unlike vs above, it has a
  ''' separator and no build number; vs would give "123".
  ''' </summary>
  Dim vr As String = Reflection.Assembly.GetExecutingAssembly.GetName.Version.Major.ToString & "." & Reflection.Assembly.GetExecutingAssembly.GetName.Version.Minor.ToString
#Region "Statusbar Text"
  ''' <summary>
  ''' Status-bar texts default to English. ReadSett overwrites them from the [Dynamic] section of a
  ''' .cadl language file, or resets them to these same values for the Default language.
  ''' </summary>
  Dim DoneT As String = "Done"
  Dim OpeningF As String = "Opening File..."
  Dim SavingF As String = "Saving File..."
  Dim ExpCFile As String = "Exporting SYNOLOR File..."
  Dim ExpC As String = "Export SYNOLOR"
  Dim ImCFile As String = "Importing SYNOLOR File..."
  Dim ImC As String = "Import SYNOLOR"
  Dim NewF As String = "New File"
  Dim NoI As String = "No Items"
#End Region
  ''' <summary>
  ''' Suffix appended to cf for the window title, e.g. "New File - Caditor '09 Daylight".
  ''' </summary>
  Dim Txt As String = " - Caditor '09 Daylight"
  Dim enc As Encoding = Encoding.Default
#Region "Font"
  Dim family As String = "Courier New"
  Dim fsize As Single = 11
#End Region
#End Region
#Region "Form Init"
  ''' <summary>
  ''' The renderer built for TBRight is reused by RightTabs so both strips draw alike. Any exception
  ''' is passed to [Error] with code 0 instead of leaving the constructor.
  ''' </summary>
  Sub New()
    Try
      InitializeComponent()
      TBRight.Renderer = New Custi.StripRenderer(New ProfessionalColorTable())
      RightTabs.Renderer = TBRight.Renderer
    Catch ex As Exception
      [Error](ex.Message, 0)
    End Try
  End Sub
  'Starting code
  Private Sub Starting(ByVal sender As Object, ByVal e As EventArgs)
    'Update settings
    ReadSett()
    'Clear recent files
    I1.Text = "No Items"
    ' Resets the recent items to an empty state; UpRec fills them from cad.ini later in this
    ' handler.
    I1.Enabled = False
    I2.Visible = False : I3.Visible = False : I4.Visible = False
#Region "Startup Controls"
    If i.IniRead("startup", "usage") <> "no" Then
      ' Any value other than "no" starts the usage request on a background thread, so the network
      ' call does not hold up startup.
      Dim usage As New Threading.Thread(AddressOf SendReq)
      usage.Start()
    End If
    'Show RTF bar (backwards way to keep btn states)
    If i.IniRead("startup", "srtf") = "yes" Then
      ' rtf is settled here before later steps read it: the LNum choice, Dacheck inside Daref and
      ' the sTab.orig snapshot all depend on it.
      rtf = True
      DevBar.Hide()
      DevMenu.Visible = False
      RTFbar.Show()
      LNum.Hide()
      ItemDev.Checked = False
      ItemRTF.Checked = True
      ItemPrint.Enabled = False
    Else
      rtf = False
    End If
    If i.IniRead("startup", "caxer") = "no" Then
      CaxView.Hide()
      ItemCaxer.Checked = False
    End If
    ' The update check runs on its own thread unless updater is "no".
    If i.IniRead("startup", "updater") <> "no" Then
      st = True
      Dim u As New Threading.Thread(AddressOf UpdateCheck)
      u.Start()
    End If
    ' With a state other than "Default", that value picks the window state; with "Default", the
    ' stored last value does. In both cases only "Maximized" and "Normal" are matched exactly, so
    ' any other text, including an empty one, minimizes the window. The default last=Normal
    ' written on first run opens it normal.
    If i.IniRead("startup", "state") <> "Default" Then
      'WinState = INI
      If i.IniRead("startup", "state") = "Maximized" Then
        Me.WindowState = FormWindowState.Maximized
      ElseIf i.IniRead("startup", "state") = "Normal" Then
        Me.WindowState = FormWindowState.Normal
      Else
        Me.WindowState = FormWindowState.Minimized
      End If
    Else
      'WinSate = Last
      If i.IniRead("startup", "last") = "Maximized" Then
        Me.WindowState = FormWindowState.Maximized
      ElseIf i.IniRead("startup", "last") = "Normal" Then
        Me.WindowState = FormWindowState.Normal
      Else
        Me.WindowState = FormWindowState.Minimized
      End If
    End If
#End Region
#Region "Editor Controls"
    ' ld and lr are True unless their key is exactly "no".
    If i.IniRead("editor", "lnum") <> "no" Then
      ld = True
    Else
      ld = False
    End If
    If i.IniRead("editor", "lnrtf") <> "no" Then
      lr = True
    Else
      lr = False
    End If
    ' The gutter follows its setting from the start, as ViewDev and ViewRTF apply it later.
    If rtf Then LNum.Visible = lr Else LNum.Visible = ld
#End Region
#Region "Global Controls"
    ' This runs after ReadSett, so dena=no here turns non-client painting off even if ReadSett's
    ' style step turned it on.
    If i.IniRead("global", "dena") = "no" Then
      useDena = False
      Me.EnableNCPaint = False
    End If
    ' This runs after the srtf step, so stool=no hides RTFbar even when rich-text mode has just
    ' shown it.
    If i.IniRead("global", "stool") = "no" Then
      stb = False
      DevBar.Hide()
      RTFbar.Hide()
    End If
    If i.IniRead("global", "ssts") = "no" Then
      StatusStrip.Hide()
    End If
#End Region
#Region "Dasyn"
    '------------Dasyn Controls----------
    If i.IniRead("dasyn", "usesyn") = "yes" Then
      ' These enable flags do not last: Daref calls Dacheck below, which sets them again. Dacheck
      ' turns both off unless [dasyn] use is "yes" and the editor is not in rich-text mode.
      Box.EnableHighlighting = True
      syn = True
    Else
      Box.EnableHighlighting = False
      syn = False
    End If
    If i.IniRead("dasyn", "useaut") = "yes" Then
      Box.EnableAutoCompleteForm = True
      syn = True
    Else
      Box.EnableAutoCompleteForm = False
      syn = False
    End If
#End Region
    'Check for cadl dir
    If Not Directory.Exists(app & "\cadl") Then Directory.CreateDirectory(app & "\cadl")
    'Check for Synolor
    If File.Exists(app & "\Synolor.dll") Then
      ' The import and export items depend only on whether Synolor.dll sits beside the executable.
      DevMenu.Enabled = True
      ItemImport.Enabled = True : ItemExport.Enabled = True : DevExport.Enabled = True : DevImport.Enabled = True
    Else
      DevMenu.Enabled = False
      ItemImport.Enabled = False : ItemExport.Enabled = False : DevExport.Enabled = False : DevImport.Enabled = False
    End If
    'Plugin code
    Dim fn() As String = System.IO.Directory.GetFiles(app, "*.dll")
    ' One slot per DLL in the startup folder, and every DLL there, Synolor.dll included, is tried.
    ' A DLL that fails to load or has no type named <name>.Clugs leaves its slot Nothing, so code
    ' walking ipi meets Nothing entries.
    ipi = New Clugs.IPlugin(fn.Length - 1) {}
    For n As Integer = 0 To fn.Length - 1
      ' Takes the text between the last backslash (or slash, where Mono lists native paths) and the
      ' first ".dll", so "C:\App\Foo.dll" gives "Foo". The plugin's assembly name must match its
      ' file name, because it is loaded by name and not by path.
      Dim name As String = fn(n).Substring(fn(n).LastIndexOfAny("\/".ToCharArray()) + 1, fn(n).IndexOf(".dll") - (fn(n).LastIndexOfAny("\/".ToCharArray()) + 1))
      Dim t As System.Type = Nothing
      Try
        ' Loading by name uses the runtime's normal assembly probing, not the path in fn(n). A
        ' failure is reported with code 13 and the loop moves on to the next DLL.
        Dim a As System.Reflection.Assembly = System.Reflection.Assembly.Load(name)
        If Not (a Is Nothing) Then
          t = a.GetType(String.Concat(name, ".Clugs"))
        End If
      Catch ex As Exception
        [Error](ex.Message, 13)
      End Try
      Try
        If Not (t Is Nothing) Then
          ' Activator.CreateInstance needs a parameterless constructor, and the cast needs
          ' Clugs.IPlugin; either failure is reported with code 14. Host receives this form, which
          ' implements Clugs.IPluginHost.
          ipi(n) = CType(Activator.CreateInstance(t), Clugs.IPlugin)
          ipi(n).Host = Me
        End If
      Catch ex As Exception
        [Error](ex.Message, 14)
      End Try
    Next
#Region "Add Ini Items"
    ' UpRec runs after ReadSett, so an empty list shows the translated NoI text.
    UpRec()
    CheckFavs()
    CheckComp()
#End Region
    ' Daref runs after rtf is final, because Dacheck refuses highlighting in rich-text mode.
    Daref()
    CreateTree()
    autosave.Start()
    ' When Selected is set, the existing tab pages are removed and OpenFile is called with it,
    ' with nt True only around that call. Otherwise the single tab and cf take the NewF text.
    If Selected IsNot Nothing Then
      'Clear tabs; open file
      MainTabs.TabPages.Clear()
      nt = True
      OpenFile(Selected)
      nt = False
    Else
      sTab.Text = NewF : cf = NewF
    End If
    ' With no file selected this gives "New File - Caditor '09 Daylight".
    Me.Text = cf & Txt
    'Hide unneeded toolbar items
    If ClugsMenu.DropDownItems.Count < 1 Then
      ClugsMenu.Visible = False
    End If
    ' Fills the FontFace list with the name of every installed font family, in collection order.
    Dim fonts As InstalledFontCollection = New InstalledFontCollection
    For q As Integer = 0 To fonts.Families.Length - 1
      FontFace.Items.Add(fonts.Families(q).Name)
    Next q
    ' The starting content is stored in sTab.orig after any file has been opened: RTF markup in
    ' rich-text mode and plain text otherwise, to match what the box holds.
    If rtf Then
      sTab.orig = Box.Rtf
    Else
      sTab.orig = Box.Text
    End If
    CheckAdd()
    ' Tips open at startup unless [startup] tips is "no".
    If i.IniRead("startup", "tips") <> "no" Then ShowTips(Nothing, Nothing)
    StatusLabel.Text = DoneT
  End Sub
#Region "Usage"
  Private Sub SendReq()
    Try
      ' Sends one GET request with the major and minor version as query values and closes the
      ' response without reading it. Every exception, network failures included, is caught and
      ' ignored, so the thread ends quietly.
      Dim majorv As String = Reflection.Assembly.GetExecutingAssembly.GetName.Version.Major.ToString
      Dim minorv As String = Reflection.Assembly.GetExecutingAssembly.GetName.Version.Minor.ToString
      Dim req As Net.HttpWebRequest = Net.HttpWebRequest.Create("http://www.usage-stats.example/cad/use.php?a=" & majorv & "&b=" & minorv)
      req.UserAgent = "Caditor"
      req.Referer = "http://www.editor-home.example"
      Dim resp As Net.HttpWebResponse = req.GetResponse
      resp.Close()
    Catch

    End Try
  End Sub
#End Region
  Private Sub ShowTips(ByVal sender As Object, ByVal e As EventArgs)
    ' The Tips form is modeless and owned by this form, so it stays above the editor while the
    ' editor remains usable. Select gives it focus.
    Dim f As Form = New Tips
    f.Show(Me)
    f.Select()
  End Sub
  'Reads settings from cad.ini
  Private Sub ReadSett()
    ' On first run only the default INI files are written. The language, line-ending and style
    ' settings below are not applied on this pass, so lend keeps its initial CRLF, the line ends
    ' that the CR and LF items start checked for.
    If File.Exists(app & "\cad.ini") Then 'Checking for INI
      Dim l As String = i.IniRead("global", "lang")
#Region "Editor"
      ' Plain mode takes word wrap from wwd and rich-text mode from wwr, using rtf as it stands
      ' when ReadSett runs.
      If i.IniRead("editor", "wwd") = "yes" AndAlso rtf = False Then
        Box.WordWrap = True
      ElseIf rtf = False Then
        Box.WordWrap = False
      ElseIf i.IniRead("editor", "wwr") = "yes" Then
        Box.WordWrap = True
      Else
        Box.WordWrap = False
      End If
#End Region
#Region "Language"
      ' A language other than Default is read from cadl\<name>.cadl. When that file is missing,
      ' the error is shown and lang is rewritten to Default in cad.ini, so the message appears
      ' only on this run and the labels keep their current text.
      If l <> "Default" Then
        If File.Exists(app & "\cadl\" & l & ".cadl") Then
          ' The .cadl file uses the same IniFile format as cad.ini, and every label comes from one
          ' section/key pair in it.
          Dim lang As New IniFile(app & "\cadl\" & l & ".cadl")
          'File menu
          NoI = lang.IniRead("FileM", "NoItems")
          FileMenu.Text = lang.IniRead("FileM", "File")
          ItemOpen.Text = lang.IniRead("FileM", "Open") : DevOpen.Text = lang.IniRead("FileM", "Open")
          ItemReopen.Text = lang.IniRead("FileM", "Reopen")
          ItemNew.Text = lang.IniRead("FileM", "New") : DevNew.Text = lang.IniRead("FileM", "New")
          ItemSave.Text = lang.IniRead("FileM", "Save") : DevSave.Text = lang.IniRead("FileM", "Save")
          ItemSaveas.Text = lang.IniRead("FileM", "Saveas")
          ItemPrint.Text = lang.IniRead("FileM", "Print") : DevPrint.Text = lang.IniRead("FileM", "Print")
          ItemPPreview.Text = lang.IniRead("FileM", "PPreview")
          ItemPSetup.Text = lang.IniRead("FileM", "PSetup")
          ItemRecent.Text = lang.IniRead("FileM", "RecentF")
          ItemClear.Text = lang.IniRead("FileM", "ClearL")
          ItemExit.Text = lang.IniRead("FileM", "Close")
          'Edit menu
          EditMenu.Text = lang.IniRead("EditM", "Edit")
          ItemUndo.Text = lang.IniRead("EditM", "Undo") : UndoBtn.Text = lang.IniRead("EditM", "Undo")
          ItemRedo.Text = lang.IniRead("EditM", "Redo") : RedoBtn.Text = lang.IniRead("EditM", "Redo")
          ItemCut.Text = lang.IniRead("EditM", "Cut") : RightCut.Text = lang.IniRead("EditM", "Cut")
          ItemCopy.Text = lang.IniRead("EditM", "Copy") : RightCopy.Text = lang.IniRead("EditM", "Copy")
          ItemPaste.Text = lang.IniRead("EditM", "Paste") : RightPaste.Text = lang.IniRead("EditM", "Paste")
          ItemDelete.Text = lang.IniRead("EditM", "Delete") : RightDelete.Text = lang.IniRead("EditM", "Delete")
          ItemSAll.Text = lang.IniRead("EditM", "Selectall") : RightAll.Text = lang.IniRead("EditM", "Selectall")
          ItemGoTo.Text = lang.IniRead("EditM", "GoTo")
          FindReplace.Text = lang.IniRead("EditM", "FindReplace")
          ToUp.Text = lang.IniRead("EditM", "ToUpper")
          ToLow.Text = lang.IniRead("EditM", "ToLower")
          InsertMenu.Text = lang.IniRead("EditM", "Insert") : RightIns.Text = lang.IniRead("EditM", "Insert")
          TimeMenu.Text = lang.IniRead("EditM", "TimeDate") : RightTimeM.Text = lang.IniRead("EditM", "TimeDate")
          ItemDate.Text = lang.IniRead("EditM", "InsDate") : InsertDate.Text = lang.IniRead("EditM", "InsDate")
          ItemTime.Text = lang.IniRead("EditM", "InsTime") : InsertTime.Text = lang.IniRead("EditM", "InsTime")
          ItemUTC.Text = lang.IniRead("EditM", "InsUtc")
          ItemSpecial.Text = lang.IniRead("EditM", "InsSpecial") : RightSpecial.Text = lang.IniRead("EditM", "InsSpecial")
          ItemLines.Text = lang.IniRead("EditM", "LineEndings")
          'Context menu
          RightAddFavs.Text = lang.IniRead("ContextM", "AddFav")
          RightClear.Text = lang.IniRead("ContextM", "ClearFav")
          'View menu
          ViewMenu.Text = lang.IniRead("ViewM", "View")
          ItemDev.Text = lang.IniRead("ViewM", "Developer")
          ItemRTF.Text = lang.IniRead("ViewM", "RichText")
          FormatM.Text = lang.IniRead("ViewM", "Format")
          FavMenu.Text = lang.IniRead("ViewM", "Favorites")
          'Tools menu
          ToolsMenu.Text = lang.IniRead("ToolsM", "Tools")
          CompilerM.Text = lang.IniRead("ToolsM", "Compiler")
          ItemDBuild.Text = lang.IniRead("ToolsM", "DBuild") : DevDB.Text = lang.IniRead("ToolsM", "DBuild")
          ItemBuild.Text = lang.IniRead("ToolsM", "Build") : DevBuild.Text = lang.IniRead("ToolsM", "Build")
          ItemBRun.Text = lang.IniRead("ToolsM", "BuildRun") : DevBRun.Text = lang.IniRead("ToolsM", "BuildRun")
          ItemRun.Text = lang.IniRead("ToolsM", "Run") : DevRun.Text = lang.IniRead("ToolsM", "Run")
          ItemUpload.Text = lang.IniRead("ToolsM", "Upload") : DevUp.Text = lang.IniRead("ToolsM", "Upload")
          ItemDown.Text = lang.IniRead("ToolsM", "Downl") : DevDown.Text = lang.IniRead("ToolsM", "Downl")
          ItemTheme.Text = lang.IniRead("ToolsM", "Themes")
          ItemSettings.Text = lang.IniRead("ToolsM", "Settings")
          'Dev menu
          ItemImport.Text = lang.IniRead("DevM", "Import") : DevImport.Text = lang.IniRead("DevM", "Import")
          ItemExport.Text = lang.IniRead("DevM", "Export") : DevExport.Text = lang.IniRead("DevM", "Export")
          'Help menu
          HelpMenu.Text = lang.IniRead("HelpM", "Help")
          ItemUpdates.Text = lang.IniRead("ToolsM", "Updates")
          ItemFeed.Text = lang.IniRead("HelpM", "Feedback")
          ItemTips.Text = lang.IniRead("HelpM", "Tips")
          ItemOnline.Text = lang.IniRead("HelpM", "OnlineH")
          ItemDocs.Text = lang.IniRead("HelpM", "Contents")
          ItemAbout.Text = lang.IniRead("HelpM", "About")
          'Find panel
          FindLbl.Text = lang.IniRead("FindP", "Find")
          SCase.Text = lang.IniRead("FindP", "Case")
          SWhole.Text = lang.IniRead("FindP", "Whole")
          SUp.Text = lang.IniRead("FindP", "Up")
          'Dynamic 
          DoneT = lang.IniRead("Dynamic", "Done")
          OpeningF = lang.IniRead("Dynamic", "OpenF")
          SavingF = lang.IniRead("Dynamic", "SavingF")
          ExpCFile = lang.IniRead("Dynamic", "ExpCFile")
          ExpC = lang.IniRead("Dynamic", "ExpSYNOLOR")
          ImCFile = lang.IniRead("Dynamic", "ImCFile")
          ImC = lang.IniRead("Dynamic", "ImSYNOLOR")
          NewF = lang.IniRead("Dynamic", "NewF")
        Else
          [Error]("The language file for " & l & " was not found. Using Default (English-US)...", 1)
          l = "Default"
          i.IniWrite("global", "lang", "Default")
        End If
      Else
        ' For Default, every translatable label and status text is set to its English value in
        ' code.
        FileMenu.Text = "File"
        ItemReopen.Text = "Reopen" : ItemSaveas.Text = "Save As" : ItemPPreview.Text = "Print Preview"
        ItemPSetup.Text = "Page Setup"
        ItemRecent.Text = "Recent Files" : ItemClear.Text = "Clear List" : ItemExit.Text = "Exit"
        DevNew.Text = "New" : ItemNew.Text = "New"
        DevOpen.Text = "Open" : ItemOpen.Text = "Open"
        DevSave.Text = "Save" : ItemSave.Text = "Save"
        DevPrint.Text = "Print" : ItemPrint.Text = "Print"
        EditMenu.Text = "Edit"
        ItemCut.Text = "Cut" : RightCut.Text = "Cut"
        ItemCopy.Text = "Copy" : RightCopy.Text = "Copy"
        ItemPaste.Text = "Paste" : RightPaste.Text = "Paste"
        ItemDelete.Text = "Delete" : RightDelete.Text = "Delete"
        ItemSAll.Text = "Select All" : RightAll.Text = "Select All"
        ItemGoTo.Text = "Go To..." : FindReplace.Text = "Find/Replace"
        ToLow.Text = "To Lower"
        InsertMenu.Text = "Insert" : RightIns.Text = "Insert"
        TimeMenu.Text = "Time/Date" : RightTimeM.Text = "Time/Date"
        ItemDate.Text = "Date" : InsertDate.Text = "Date"
        ItemTime.Text = "Time" : InsertTime.Text = "Time"
        ItemUTC.Text = "UTC"
        ItemSpecial.Text = "Special Char" : RightSpecial.Text = "Special Char"
        ToUp.Text = "To Upper" : ItemLines.Text = "Line Endings"
        UndoBtn.Text = "Undo" : ItemUndo.Text = "Undo" : ItemRedo.Text = "Redo" : RedoBtn.Text = "Redo"
        RightAddFavs.Text = "Add to Favs"
        RightClear.Text = "Clear Favs"
        ViewMenu.Text = "View" : ItemDev.Text = "Developer"
        ItemRTF.Text = "Rich Text" : FormatM.Text = "Format" : FavMenu.Text = "Favorites"
        ToolsMenu.Text = "Tools" : CompilerM.Text = "Compiler"
        ItemDBuild.Text = "Direct Build" : ItemBuild.Text = "Build" : ItemBRun.Text = "Build/Run"
        ItemRun.Text = "Run" : ItemUpload.Text = "Upload" : ItemDown.Text = "Downl."
        DevDB.Text = "Direct Build" : DevBuild.Text = "Build" : DevRun.Text = "Run" : DevUp.Text = "Upload" : DevDown.Text = "Downl." : DevBRun.Text = "Build/Run"
        DevImport.Text = "Import Synolor" : ItemImport.Text = "Import Synolor"
        DevExport.Text = "Export Synolor" : ItemExport.Text = "Export Synolor"
        ItemTheme.Text = "Themes"
        HelpMenu.Text = "Help"
        ItemUpdates.Text = "Updater"
        ItemSettings.Text = "Settings"
        ItemFeed.Text = "Feedback"
        ItemTips.Text = "Tips"
        ItemOnline.Text = "Online Help"
        ItemDocs.Text = "Docs"
        ItemAbout.Text = "About Caditor"
        FindLbl.Text = "Find"
        SCase.Text = "Case Sensitive"
        SWhole.Text = "Match Whole Word"
        SUp.Text = "Search Up"
        DoneT = "Done"
        OpeningF = "Opening File..."
        SavingF = "Saving File..."
        ExpCFile = "Exporting SYNOLOR File..."
        ExpC = "Export SYNOLOR"
        ImCFile = "Importing SYNOLOR File..."
        ImC = "Import SYNOLOR"
        NewF = "New File"
        NoI = "No Items"
      End If
#End Region
      'Set line endings
      If i.IniRead("line", "cr") <> "no" Then LineCR.Checked = True : lend = vbCr : cr = True _
      Else LineCR.Checked = False : lend = "" : cr = False
      ' CR sets lend to vbCr or "" first, then LF appends vbLf. So both yes gives vbCrLf, lf alone
      ' gives vbLf, and both no leaves lend empty.
      If i.IniRead("line", "lf") <> "no" Then LineLF.Checked = True : lend = lend & vbLf : lf = True _
      Else LineLF.Checked = False : lf = False
      'Set Dena
      Dim dname As String = i.IniRead("global", "dena")
      ' dena.cthm must load and the name must be a real style. An empty name, "Default" or
      ' "Windows 2K" throws so that control reaches the Catch, as a failed load does. The fallback
      ' turns the style manager off and keeps non-client painting, except for "Windows 2K".
      Try
        Dena.Style.Load(app & "\dena.cthm")
        If dname = "" OrElse dname = "Default" OrElse dname = "Windows 2K" Then Throw New Exception
        Me.FormStyleName = dname
        Me.UseFormStyleManager = True
        Me.EnableNCPaint = True
      Catch
        Me.UseFormStyleManager = False
        Me.FormStyleName = dname
        If dname = "Windows 2K" Then
          useDena = False
          Me.EnableNCPaint = False
        Else
          useDena = True
          Me.EnableNCPaint = True
        End If
      End Try
    Else 'Creating INI
      ' First run writes the defaults line by line. The [line] keys match lend's initial CRLF, and
      ' [dasyn] use=no leaves highlighting off until the user changes it.
      Dim fs As New FileStream(app & "\cad.ini", FileMode.Create, FileAccess.Write)
      Dim sw As New StreamWriter(fs)
      '---------Write cad.ini---------------
      sw.WriteLine("[global]")
      sw.WriteLine("lang=Default")
      sw.WriteLine("dena=Default")
      sw.WriteLine("stool=yes")
      sw.WriteLine("ssts=yes")
      sw.WriteLine("[startup]")
      sw.WriteLine("state=Default")
      sw.WriteLine("splash=yes")
      sw.WriteLine("srtf=no")
      sw.WriteLine("last=Normal")
      sw.WriteLine("usage=yes")
      sw.WriteLine("[editor]")
      sw.WriteLine("wwd=no")
      sw.WriteLine("wwr=yes")
      sw.WriteLine("lnum=yes")
      sw.WriteLine("rtl=no")
      sw.WriteLine("rtfdev=yes")
      sw.WriteLine("lnrtf=yes")
      sw.WriteLine("warnt=no")
      sw.WriteLine("[recent]")
      sw.WriteLine("f1=")
      sw.WriteLine("f2=")
      sw.WriteLine("f3=")
      sw.WriteLine("f4=")
      sw.WriteLine("pause=no")
      sw.WriteLine("[misc]")
      sw.WriteLine("dcomp=yes")
      sw.WriteLine("build=")
      sw.WriteLine("out=")
      sw.WriteLine("[dasyn]")
      sw.WriteLine("use=no")
      sw.WriteLine("lang=")
      sw.WriteLine("usesyn=yes")
      sw.WriteLine("useaut=yes")
      sw.WriteLine("key=1")
      sw.WriteLine("func=1")
      sw.WriteLine("str=5")
      sw.WriteLine("num=4")
      sw.WriteLine("comm=2")
      sw.WriteLine("keybold=yes")
      sw.WriteLine("[line]")
      sw.WriteLine("lf=yes")
      sw.WriteLine("cr=yes")
      sw.WriteLine("[ftp]")
      sw.WriteLine("file=")
      sw.WriteLine("user=")
      sw.WriteLine("pass=")
      sw.Close()
      fs.Close()
      '----Write fav.ini---------------
      Dim mn As New FileStream(app & "\fav.ini", FileMode.Create, FileAccess.Write)
      Dim m As New StreamWriter(mn)
      ' Only the header, as ClearFavs leaves it: CheckFavs counts its line feeds as entries.
      m.Write("[Fav]")
      m.Close()
      mn.Close()
    End If
  End Sub
#End Region
#Region "Caxer"
  'Load Caxer
  Private Sub CreateTree()
    ' Starting calls this once; cax builds the CaxView nodes.
    cax.CreateTree(CaxView)
  End Sub
  'Check for subs
  Private Sub CaxExp(ByVal sender As Object, ByVal e As TreeViewCancelEventArgs)
    ' Expansion reads Nodes(0), so an expandable node must have at least one child or this throws.
    ' cax.EnumerateDirectory is called only when that first child's text is empty.
    If e.Node.Nodes(0).Text = "" Then
      cax.EnumerateDirectory(e.Node)
    End If
  End Sub
  'Selection
  Private Sub CaxSel(ByVal sender As Object, ByVal e As TreeViewEventArgs)
    Dim tree As TreeView = CType(sender, TreeView)
    ' FullPath joins the node texts with the tree's path separator, so the node texts must form a
    ' real path. Folder nodes fail File.Exists and open nothing.
    If System.IO.File.Exists(tree.SelectedNode.FullPath) Then
      OpenFile(tree.SelectedNode.FullPath)
    End If
  End Sub
  Private Sub ShowCaxer(ByVal sender As Object, ByVal e As EventArgs)
    ' Toggles the tree's visibility on each call.
    If CaxView.Visible Then CaxView.Hide() _
    Else CaxView.Show()
  End Sub
#End Region
#Region "Stat stuff"
  'Gets lines
  Private Shared Function CountLines(ByVal source As String, ByVal isFileName As Boolean) As Long
    ' Counts LF characters only; a lone CR is not counted. A string gets one more line than its
    ' LFs, so "a", LF, "b" gives 2. A file's count is its LFs alone, so a file "a", LF, "b", LF
    ' also gives 2. Nothing gives 0, and a read error is reported with code 3 and returns 1.
    Try
      If source IsNot Nothing Then
        Dim code As String = source
        Dim fs As FileStream
        Dim sr As StreamReader
        If isFileName = True Then
          fs = New FileStream(source, FileMode.Open, FileAccess.Read, FileShare.Read)
          sr = New StreamReader(fs)
          code = sr.ReadToEnd()
          sr.Close()
          fs.Close()
        End If
        Dim r As New Regex(vbLf, RegexOptions.Multiline)
        Dim ms As MatchCollection = r.Matches(code)
        If isFileName = True Then
          Return ms.Count
        Else
          Return ms.Count + 1
        End If
      Else
        Return 0
      End If
    Catch ex As Exception
      [Error](ex.Message, 3)
      Return 1
    End Try
  End Function
#End Region
#Region "Dasyn"
  'Dasyn shit
  Private Sub Daref()
    ' Descriptors are rebuilt only when Dacheck allows highlighting. Otherwise the old ones are
    ' kept, but highlighting stays off.
    If Dacheck() Then
      Box.HighlightDescriptors.Clear()
      ' The separator list is cleared and refilled on each call, so repeated calls do not add
      ' duplicate separators.
      Box.Seperators.Clear()
      Box.Seperators.Add(" "c)
      Box.Seperators.Add(";"c)
      Box.Seperators.Add(ControlChars.Cr)
      Box.Seperators.Add(ControlChars.Lf)
      Box.Seperators.Add(","c)
      Box.Seperators.Add(")"c)
      Box.Seperators.Add("("c)
      Box.Seperators.Add("]"c)
      Box.Seperators.Add("["c)
      Box.Seperators.Add("}"c)
      Box.Seperators.Add("{"c)
      Box.Seperators.Add(":"c)
      Box.Seperators.Add("|"c)
      Box.Seperators.Add("&"c)
      Box.Seperators.Add("<"c)
      Box.Seperators.Add(">"c)
      Box.Seperators.Add("+"c)
      Box.Seperators.Add("="c)
      Box.Seperators.Add("."c)
      Box.Seperators.Add(ControlChars.Tab)
      Try
        'Grab DSYN info
        Dim xml As New XmlDocument()
        ' Loads <startup>\dsyn\<lang>.dsyn. A missing file, or a missing Dasyn, Keywords,
        ' Functions or Comments element or name attribute, throws and is reported with code 2.
        ' That stops further descriptors and keeps the ones added so far.
        Dim lang As String = i.IniRead("dasyn", "lang")
        Dim dsyn As String = app & "\dsyn\" & lang & ".dsyn"
        xml.Load(dsyn)
        Dim keynodes As XmlNodeList = xml.SelectSingleNode("Dasyn").SelectSingleNode("Keywords").SelectNodes("key")
        Dim funnodes As XmlNodeList = xml.SelectSingleNode("Dasyn").SelectSingleNode("Functions").SelectNodes("func")
        Dim comnodes As XmlNodeList = xml.SelectSingleNode("Dasyn").SelectSingleNode("Comments").SelectNodes("com")
        ' The keyword color comes from the key digit through GetCol, and keywords are bold only
        ' when keybold is "yes".
        Dim col As Color = GetCol(i.IniRead("dasyn", "key"))
        Dim fon As Font
        If i.IniRead("dasyn", "keybold") = "yes" Then fon = New Font(Box.Font, FontStyle.Bold) Else fon = New Font(Box.Font, FontStyle.Regular)
        'Keywords
        For Each key As XmlNode In keynodes
          ' This adds highlight descriptors for any keyword type defined in the defined language file
          Box.AddHighlightDescriptor(Dasyn.DescriptorRecognition.WholeWord, key.Attributes.GetNamedItem("name").Value, Dasyn.DescriptorType.Inclusive, col, fon, True)
        Next
        col = GetCol(i.IniRead("dasyn", "func"))
        fon = New Font(Box.Font, FontStyle.Regular)
        'Functions
        For Each key As XmlNode In funnodes
          ' This adds highlight descriptors for any keyword type defined in the defined language file
          Box.AddHighlightDescriptor(Dasyn.DescriptorRecognition.WholeWord, key.Attributes.GetNamedItem("name").Value, Dasyn.DescriptorType.Inclusive, col, fon, True)
        Next
        col = GetCol(i.IniRead("dasyn", "comm"))
        fon = New Font(Box.Font, FontStyle.Regular)
        For Each key As XmlNode In comnodes
          ' This adds highlight descriptors for any keyword type defined in the defined language file
          Dim begin As String = key.SelectSingleNode("s").Attributes.GetNamedItem("name").Value
          Dim [end] As String = key.SelectSingleNode("e").Attributes.GetNamedItem("name").Value
          If [end] = "" Then
            Box.AddHighlightDescriptor(Dasyn.DescriptorRecognition.StartsWith, begin, Dasyn.DescriptorType.EndOfLine, col, fon, False)
          Else
            Box.AddHighlightDescriptor(Dasyn.DescriptorRecognition.StartsWith, begin, Dasyn.DescriptorType.OpenClose, [end], col, fon, False)
          End If
        Next
        fon = New Font(Box.Font, FontStyle.Regular)
        'Numbers
        col = GetCol(i.IniRead("dasyn", "num"))
        ' Matches integers and decimals such as 42 or 3.14.
        Box.AddHighlightDescriptor(Dasyn.DescriptorRecognition.RegEx, "\b(?:[0-9]*\.)?[0-9]+\b", Dasyn.DescriptorType.Inclusive, col, fon, False)
        'Quotes
        col = GetCol(i.IniRead("dasyn", "str"))
        ' Matches double-quoted strings on one line with backslash escapes, so "a\"b" counts as
        ' one string; the next pattern does the same for single quotes.
        Box.AddHighlightDescriptor(Dasyn.DescriptorRecognition.RegEx, """[^""\\\r\n]*(?:\\.[^""\\\r\n]*)*""", Dasyn.DescriptorType.Inclusive, col, fon, False)
        Box.AddHighlightDescriptor(Dasyn.DescriptorRecognition.RegEx, "'[^'\\\r\n]*(?:\\.[^'\\\r\n]*)*'", Dasyn.DescriptorType.Inclusive, col, fon, False)
        'Preprocessor
        Box.AddHighlightDescriptor(Dasyn.DescriptorRecognition.StartsWith, "@", Dasyn.DescriptorType.Preprocessor, col, Nothing, False)
      Catch ex As Exception
        [Error](ex.Message, 2)
      End Try
    End If
    ' Dacheck runs again after the rebuild and sets the enable flags once more; its return value
    ' is not used.
    Call Dacheck()
  End Sub
  Private Function Dacheck() As Boolean
    ' Returns True only when [dasyn] use is "yes" and the editor is in plain mode; usesyn and
    ' useaut then each switch their feature and field. Any other case turns both features off, so
    ' rich-text mode never highlights.
    If i.IniRead("dasyn", "use") = "yes" AndAlso rtf = False Then
      If i.IniRead("dasyn", "usesyn") = "yes" Then Box.EnableHighlighting = True : syn = True _
      Else Box.EnableHighlighting = False : syn = False
      If i.IniRead("dasyn", "useaut") = "yes" Then Box.EnableAutoCompleteForm = True : aut = True _
      Else Box.EnableAutoCompleteForm = False : aut = False
      Return True
    Else
      Box.EnableHighlighting = False : syn = False
      Box.EnableAutoCompleteForm = False : aut = False
      Return False
    End If
  End Function
  Private Function GetCol(ByVal num As String) As Color
    ' Maps the digit stored in [dasyn] to a color, e.g. "1" is Blue and "5" Maroon. Empty or
    ' unknown values fall back to Black, the same as "0".
    Select Case num
      Case "0"
        Return Color.Black
      Case "1"
        Return Color.Blue
      Case "2"
        Return Color.Green
      Case "3"
        Return Color.Orange
      Case "4"
        Return Color.Purple
      Case "5"
        Return Color.Maroon
      Case Else
        Return Color.Black
    End Select
  End Function
#End Region
#Region "Recent"
  'Set recent
  Private Sub Recent(ByVal Fn As String)
    ' Shifts the list down one slot (f1 to f2, f2 to f3, f3 to f4) and drops the old f4. The new
    ' path goes into f1 without a duplicate check, so opening the same file twice puts it in both
    ' f1 and f2. With pause=yes nothing is written, but the menu is still refreshed.
    If i.IniRead("recent", "pause") <> "yes" Then
      Dim f1 As String = i.IniRead("recent", "f1")
      Dim f2 As String = i.IniRead("recent", "f2")
      Dim f3 As String = i.IniRead("recent", "f3")
      i.IniWrite("recent", "f1", Fn)
      i.IniWrite("recent", "f2", f1)
      i.IniWrite("recent", "f3", f2)
      i.IniWrite("recent", "f4", f3)
    End If
    UpRec()
  End Sub
  'Update recent list
  Private Sub UpRec()
    ' Only non-empty keys are shown, by file name alone. When all four keys are empty, I1 is
    ' disabled and shows NoI. When f1 is empty but f2 is set, I1 is hidden so the list starts at
    ' I2.
    I1.Visible = True
    Dim CR1 As String = i.IniRead("recent", "f1")
    Dim CR2 As String = i.IniRead("recent", "f2")
    Dim CR3 As String = i.IniRead("recent", "f3")
    Dim CR4 As String = i.IniRead("recent", "f4")
    If CR1 <> "" OrElse CR2 <> "" OrElse CR3 <> "" OrElse CR4 <> "" Then
      If CR1 <> "" Then
        I1.Enabled = True
        I1.Text = Path.GetFileName(CR1)
      Else
        I1.Enabled = False
      End If
      If CR2 <> "" Then
        I2.Text = Path.GetFileName(CR2)
        I2.Visible = True
        If I1.Enabled = False Then I1.Visible = False
      Else
        I2.Visible = False
      End If
      If CR3 <> "" Then
        I3.Text = Path.GetFileName(CR3)
        I3.Visible = True
      Else
        I3.Visible = False
      End If
      If CR4 <> "" Then
        I4.Text = Path.GetFileName(CR4)
        I4.Visible = True
      Else
        I4.Visible = False
      End If
    Else
      I1.Enabled = False
      I1.Text = NoI
    End If
  End Sub
  'Clear
  Private Sub ClearList(ByVal sender As Object, ByVal e As EventArgs)
    ' Empties all four keys and resets the items directly instead of going through UpRec.
    i.IniWrite("recent", "f1", "")
    i.IniWrite("recent", "f2", "")
    i.IniWrite("recent", "f3", "")
    i.IniWrite("recent", "f4", "")
    I1.Enabled = False
    I1.Text = "No Items"
    I2.Visible = False : I3.Visible = False : I4.Visible = False
  End Sub
#End Region
End Class
