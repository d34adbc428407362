Imports Dena, Custi, Synolor, Clugs, Dasyn
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Drawing.Printing
Imports System.Web
Imports System.ComponentModel
Imports System.IO
Imports System.Text

Partial Public Class Main
    Inherits Snow

#Region "Init"
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.TBRight = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RightAddFavs = New System.Windows.Forms.ToolStripMenuItem()
        Me.RightClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.RightSep0 = New System.Windows.Forms.ToolStripSeparator()
        Me.RightCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.RightCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.RightPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.RightDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.RightSep = New System.Windows.Forms.ToolStripSeparator()
        Me.RightAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.RightSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.RightIns = New System.Windows.Forms.ToolStripMenuItem()
        Me.RightTimeM = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertDate = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertTime = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertUTC = New System.Windows.Forms.ToolStripMenuItem()
        Me.RightSpecial = New System.Windows.Forms.ToolStripMenuItem()
        Me.PTextD = New System.Windows.Forms.PrintDialog()
        Me.PrintFile = New System.Drawing.Printing.PrintDocument()
        Me.FntClrDlg = New System.Windows.Forms.ColorDialog()
        Me.FindPanel = New System.Windows.Forms.Panel()
        Me.SClose = New System.Windows.Forms.Label()
        Me.SCase = New System.Windows.Forms.CheckBox()
        Me.SWhole = New System.Windows.Forms.CheckBox()
        Me.SUp = New System.Windows.Forms.CheckBox()
        Me.PageSetup = New System.Windows.Forms.PageSetupDialog()
        Me.PrintPrev = New System.Windows.Forms.PrintPreviewDialog()
        Me.RightTabs = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TabClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabsClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainPan = New System.Windows.Forms.Panel()
        Me.MainTabs = New Custi.MainTabs()
        Me.sTab = New TabP()
        Me.Box = New Dasyn.Dabox()
        Me.CaxView = New System.Windows.Forms.TreeView()
        Me.CaxImg = New System.Windows.Forms.ImageList(Me.components)
        Me.StatusStrip = New Custi.CStatus()
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.CurLine = New System.Windows.Forms.ToolStripStatusLabel()
        Me.DevBar = New Custi.CTools()
        Me.DevNew = New System.Windows.Forms.ToolStripButton()
        Me.DevOpen = New System.Windows.Forms.ToolStripButton()
        Me.DevSave = New System.Windows.Forms.ToolStripButton()
        Me.DevPrint = New System.Windows.Forms.ToolStripButton()
        Me.DevSep0 = New System.Windows.Forms.ToolStripSeparator()
        Me.UndoBtn = New System.Windows.Forms.ToolStripButton()
        Me.RedoBtn = New System.Windows.Forms.ToolStripButton()
        Me.DevSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.DevImport = New System.Windows.Forms.ToolStripButton()
        Me.DevExport = New System.Windows.Forms.ToolStripButton()
        Me.DevSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.DevDown = New System.Windows.Forms.ToolStripButton()
        Me.DevUp = New System.Windows.Forms.ToolStripButton()
        Me.DevSep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.DevDB = New System.Windows.Forms.ToolStripButton()
        Me.DevBuild = New System.Windows.Forms.ToolStripButton()
        Me.DevBRun = New System.Windows.Forms.ToolStripButton()
        Me.DevRun = New System.Windows.Forms.ToolStripButton()
        Me.DevSep5 = New System.Windows.Forms.ToolStripSeparator()
        Me.SynBtn = New System.Windows.Forms.ToolStripButton()
        Me.RTFbar = New Custi.CTools()
        Me.FontFace = New System.Windows.Forms.ToolStripComboBox()
        Me.FontSize = New System.Windows.Forms.ToolStripComboBox()
        Me.BoldButton = New System.Windows.Forms.ToolStripButton()
        Me.ItalicButton = New System.Windows.Forms.ToolStripButton()
        Me.UnderlineButton = New System.Windows.Forms.ToolStripButton()
        Me.StrikeButton = New System.Windows.Forms.ToolStripButton()
        Me.RTFSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.AlignLeft = New System.Windows.Forms.ToolStripButton()
        Me.AlignCenter = New System.Windows.Forms.ToolStripButton()
        Me.AlignRight = New System.Windows.Forms.ToolStripButton()
        Me.Justify = New System.Windows.Forms.ToolStripButton()
        Me.RTFSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ColorButton = New System.Windows.Forms.ToolStripButton()
        Me.RTFimg = New System.Windows.Forms.ToolStripButton()
        Me.MainMenu = New Custi.CMenu()
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ItemOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemReopen = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ItemSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemSaveas = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ItemPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemPPreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemPSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileSep35 = New System.Windows.Forms.ToolStripSeparator()
        Me.ItemRecent = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecSep = New System.Windows.Forms.ToolStripSeparator()
        Me.I1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.I2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.I3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.I4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileSep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ItemExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemUndo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemRedo = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ItemCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ItemSAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.FindReplace = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemGoTo = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditSep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToUp = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToLow = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.TimeMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemDate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemTime = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemUTC = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemSpecial = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditSep5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ItemLines = New System.Windows.Forms.ToolStripMenuItem()
        Me.LineLF = New System.Windows.Forms.ToolStripMenuItem()
        Me.LineCR = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemDev = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemRTF = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewSep = New System.Windows.Forms.ToolStripSeparator()
        Me.FormatM = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemANSI = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemAscii = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemBeu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemUni = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemUtf7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemUtf8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemUtf32 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FavMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.NoFavItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ItemCaxer = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DevMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemImport = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompilerM = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemDBuild = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemBuild = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemBRun = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemRun = New System.Windows.Forms.ToolStripMenuItem()
        Me.FTPMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemUpload = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemDown = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ItemSyn = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemTheme = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClugsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemUpdates = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemFeed = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ItemTips = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemOnline = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemDocs = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ItemAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseX = New System.Windows.Forms.ToolStripMenuItem()
        Me.FindBox = New System.Windows.Forms.ToolStripTextBox()
        Me.FindLbl = New System.Windows.Forms.ToolStripMenuItem()
        Me.autosave = New System.Windows.Forms.Timer(Me.components)
        Me.LNum = New LineNums()
        Me.TBRight.SuspendLayout()
        Me.FindPanel.SuspendLayout()
        Me.RightTabs.SuspendLayout()
        Me.MainPan.SuspendLayout()
        Me.MainTabs.SuspendLayout()
        Me.sTab.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.DevBar.SuspendLayout()
        Me.RTFbar.SuspendLayout()
        Me.MainMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'TBRight
        '
        Me.TBRight.BackgroundImage = Global.Caditor.Properties.Resources.line
        Me.TBRight.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TBRight.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.TBRight.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RightAddFavs, Me.RightClear, Me.RightSep0, Me.RightCut, Me.RightCopy, Me.RightPaste, Me.RightDelete, Me.RightSep, Me.RightAll, Me.RightSep2, Me.RightIns})
        Me.TBRight.Name = "TBRight"
        Me.TBRight.ShowImageMargin = False
        Me.TBRight.Size = New System.Drawing.Size(124, 198)
        '
        'RightAddFavs
        '
        Me.RightAddFavs.Name = "RightAddFavs"
        Me.RightAddFavs.Size = New System.Drawing.Size(123, 22)
        Me.RightAddFavs.Text = "Add to Favs"
        AddHandler Me.RightAddFavs.Click, AddressOf AddtoFav
        '
        'RightClear
        '
        Me.RightClear.Name = "RightClear"
        Me.RightClear.Size = New System.Drawing.Size(123, 22)
        Me.RightClear.Text = "Clear Favs"
        AddHandler Me.RightClear.Click, AddressOf ClearFavs
        '
        'RightSep0
        '
        Me.RightSep0.Name = "RightSep0"
        Me.RightSep0.Size = New System.Drawing.Size(120, 6)
        '
        'RightCut
        '
        Me.RightCut.Name = "RightCut"
        Me.RightCut.Size = New System.Drawing.Size(123, 22)
        Me.RightCut.Text = "Cut"
        AddHandler Me.RightCut.Click, AddressOf Cut
        '
        'RightCopy
        '
        Me.RightCopy.Name = "RightCopy"
        Me.RightCopy.Size = New System.Drawing.Size(123, 22)
        Me.RightCopy.Text = "Copy"
        AddHandler Me.RightCopy.Click, AddressOf Copy
        '
        'RightPaste
        '
        Me.RightPaste.Name = "RightPaste"
        Me.RightPaste.Size = New System.Drawing.Size(123, 22)
        Me.RightPaste.Text = "Paste"
        AddHandler Me.RightPaste.Click, AddressOf Paste
        '
        'RightDelete
        '
        Me.RightDelete.Name = "RightDelete"
        Me.RightDelete.Size = New System.Drawing.Size(123, 22)
        Me.RightDelete.Text = "Delete"
        AddHandler Me.RightDelete.Click, AddressOf Delete
        '
        'RightSep
        '
        Me.RightSep.Name = "RightSep"
        Me.RightSep.Size = New System.Drawing.Size(120, 6)
        '
        'RightAll
        '
        Me.RightAll.Name = "RightAll"
        Me.RightAll.Size = New System.Drawing.Size(123, 22)
        Me.RightAll.Text = "Select All"
        AddHandler Me.RightAll.Click, AddressOf SelectAll
        '
        'RightSep2
        '
        Me.RightSep2.Name = "RightSep2"
        Me.RightSep2.Size = New System.Drawing.Size(120, 6)
        '
        'RightIns
        '
        Me.RightIns.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RightTimeM, Me.RightSpecial})
        Me.RightIns.Name = "RightIns"
        Me.RightIns.Size = New System.Drawing.Size(123, 22)
        Me.RightIns.Text = "Insert"
        '
        'RightTimeM
        '
        Me.RightTimeM.BackgroundImage = Global.Caditor.Properties.Resources.line
        Me.RightTimeM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.RightTimeM.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InsertDate, Me.InsertTime, Me.InsertUTC})
        Me.RightTimeM.Name = "RightTimeM"
        Me.RightTimeM.Size = New System.Drawing.Size(152, 22)
        Me.RightTimeM.Text = "Time/Date"
        '
        'InsertDate
        '
        Me.InsertDate.BackgroundImage = Global.Caditor.Properties.Resources.line
        Me.InsertDate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.InsertDate.Name = "InsertDate"
        Me.InsertDate.Size = New System.Drawing.Size(146, 22)
        Me.InsertDate.Text = "Insert Date"
        AddHandler Me.InsertDate.Click, AddressOf InsD
        '
        'InsertTime
        '
        Me.InsertTime.BackgroundImage = Global.Caditor.Properties.Resources.line
        Me.InsertTime.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.InsertTime.Name = "InsertTime"
        Me.InsertTime.Size = New System.Drawing.Size(146, 22)
        Me.InsertTime.Text = "Insert Time"
        AddHandler Me.InsertTime.Click, AddressOf InsT
        '
        'InsertUTC
        '
        Me.InsertUTC.BackgroundImage = Global.Caditor.Properties.Resources.line
        Me.InsertUTC.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.InsertUTC.Name = "InsertUTC"
        Me.InsertUTC.Size = New System.Drawing.Size(146, 22)
        Me.InsertUTC.Text = "Insert UTC"
        AddHandler Me.InsertUTC.Click, AddressOf InsUTC
        '
        'RightSpecial
        '
        Me.RightSpecial.BackgroundImage = Global.Caditor.Properties.Resources.line
        Me.RightSpecial.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.RightSpecial.Name = "RightSpecial"
        Me.RightSpecial.Size = New System.Drawing.Size(152, 22)
        Me.RightSpecial.Text = "Special Char"
        AddHandler Me.RightSpecial.Click, AddressOf InsSpecial
        '
        'PTextD
        '
        Me.PTextD.Document = Me.PrintFile
        Me.PTextD.UseEXDialog = True
        '
        'PrintFile
        '
        AddHandler Me.PrintFile.PrintPage, AddressOf Printing
        AddHandler Me.PrintFile.BeginPrint, AddressOf BeginP
        '
        'FindPanel
        '
        Me.FindPanel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FindPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FindPanel.BackgroundImage = Global.Caditor.Properties.Resources.line
        Me.FindPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.FindPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FindPanel.Controls.Add(Me.SClose)
        Me.FindPanel.Controls.Add(Me.SCase)
        Me.FindPanel.Controls.Add(Me.SWhole)
        Me.FindPanel.Controls.Add(Me.SUp)
        Me.FindPanel.Location = New System.Drawing.Point(484, 24)
        Me.FindPanel.Name = "FindPanel"
        Me.FindPanel.Size = New System.Drawing.Size(206, 76)
        Me.FindPanel.TabIndex = 4
        Me.FindPanel.Visible = False
        '
        'SClose
        '
        Me.SClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SClose.BackColor = System.Drawing.Color.SteelBlue
        Me.SClose.Font = New System.Drawing.Font("Arial Black", 9.0!)
        Me.SClose.ForeColor = System.Drawing.Color.White
        Me.SClose.Location = New System.Drawing.Point(190, 56)
        Me.SClose.Name = "SClose"
        Me.SClose.Size = New System.Drawing.Size(15, 19)
        Me.SClose.TabIndex = 3
        Me.SClose.Text = "x"
        AddHandler Me.SClose.MouseLeave, AddressOf CloseLeave
        AddHandler Me.SClose.Click, AddressOf ShowFind
        AddHandler Me.SClose.MouseEnter, AddressOf CloseHvr
        '
        'SCase
        '
        Me.SCase.AutoSize = True
        Me.SCase.BackColor = System.Drawing.Color.Transparent
        Me.SCase.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SCase.Location = New System.Drawing.Point(13, 3)
        Me.SCase.Name = "SCase"
        Me.SCase.Size = New System.Drawing.Size(110, 20)
        Me.SCase.TabIndex = 0
        Me.SCase.Text = "Case Sensitive"
        Me.SCase.UseVisualStyleBackColor = False
        '
        'SWhole
        '
        Me.SWhole.AutoSize = True
        Me.SWhole.BackColor = System.Drawing.Color.Transparent
        Me.SWhole.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SWhole.Location = New System.Drawing.Point(13, 26)
        Me.SWhole.Name = "SWhole"
        Me.SWhole.Size = New System.Drawing.Size(132, 18)
        Me.SWhole.TabIndex = 1
        Me.SWhole.Text = "Match Whole Word"
        Me.SWhole.UseVisualStyleBackColor = False
        '
        'SUp
        '
        Me.SUp.AutoSize = True
        Me.SUp.BackColor = System.Drawing.Color.Transparent
        Me.SUp.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SUp.Location = New System.Drawing.Point(13, 50)
        Me.SUp.Name = "SUp"
        Me.SUp.Size = New System.Drawing.Size(82, 18)
        Me.SUp.TabIndex = 2
        Me.SUp.Text = "Search Up"
        Me.SUp.UseVisualStyleBackColor = False
        '
        'PageSetup
        '
        Me.PageSetup.Document = Me.PrintFile
        '
        'PrintPrev
        '
        Me.PrintPrev.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPrev.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPrev.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPrev.Document = Me.PrintFile
        Me.PrintPrev.Enabled = True
        Me.PrintPrev.Icon = CType(resources.GetObject("PrintPrev.Icon"), System.Drawing.Icon)
        Me.PrintPrev.Name = "PrintPrev"
        Me.PrintPrev.Visible = False
        '
        'RightTabs
        '
        Me.RightTabs.BackgroundImage = Global.Caditor.Properties.Resources.line
        Me.RightTabs.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.RightTabs.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RightTabs.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TabClose, Me.TabsClose})
        Me.RightTabs.Name = "RightTabs"
        Me.RightTabs.ShowImageMargin = False
        Me.RightTabs.Size = New System.Drawing.Size(117, 48)
        '
        'TabClose
        '
        Me.TabClose.Name = "TabClose"
        Me.TabClose.Size = New System.Drawing.Size(116, 22)
        Me.TabClose.Text = "Close Tab"
        AddHandler Me.TabClose.Click, AddressOf CloseTab
        '
        'TabsClose
        '
        Me.TabsClose.Name = "TabsClose"
        Me.TabsClose.Size = New System.Drawing.Size(116, 22)
        Me.TabsClose.Text = "Close All"
        AddHandler Me.TabsClose.Click, AddressOf CloseAll
        '
        'MainPan
        '
        Me.MainPan.Controls.Add(Me.MainTabs)
        Me.MainPan.Controls.Add(Me.CaxView)
        Me.MainPan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainPan.Location = New System.Drawing.Point(22, 49)
        Me.MainPan.Name = "MainPan"
        Me.MainPan.Size = New System.Drawing.Size(668, 398)
        Me.MainPan.TabIndex = 6
        '
        'MainTabs
        '
        Me.MainTabs.AllowDrop = True
        Me.MainTabs.ContextMenuStrip = Me.RightTabs
        Me.MainTabs.Controls.Add(Me.sTab)
        Me.MainTabs.Cursor = System.Windows.Forms.Cursors.Default
        Me.MainTabs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainTabs.HotTrack = True
        Me.MainTabs.Location = New System.Drawing.Point(0, 0)
        Me.MainTabs.Margin = New System.Windows.Forms.Padding(0)
        Me.MainTabs.Name = "MainTabs"
        Me.MainTabs.SelectedIndex = 0
        Me.MainTabs.Size = New System.Drawing.Size(498, 398)
        Me.MainTabs.TabIndex = 1
        Me.MainTabs.TabStop = False
        Me.MainTabs.TBackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        AddHandler Me.MainTabs.Selected, AddressOf TabChanged
        AddHandler Me.MainTabs.DragDrop, AddressOf DDrop
        AddHandler Me.MainTabs.Deselecting, AddressOf TDesel
        AddHandler Me.MainTabs.DragEnter, AddressOf DEnter
        '
        'sTab
        '
        Me.sTab.BackColor = System.Drawing.Color.White
        Me.sTab.Controls.Add(Me.Box)
        Me.sTab.isrtf = False
        Me.sTab.Location = New System.Drawing.Point(4, 25)
        Me.sTab.Name = "sTab"
        Me.sTab.orig = Nothing
        Me.sTab.Path = Nothing
        Me.sTab.Size = New System.Drawing.Size(490, 369)
        Me.sTab.start = 0
        Me.sTab.TabIndex = 0
        Me.sTab.TBText = ""
        Me.sTab.Text = "New File"
        '
        'Box
        '
        Me.Box.AcceptsTab = True
        Me.Box.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Box.CaseSensitive = True
        Me.Box.ContextMenuStrip = Me.TBRight
        Me.Box.DetectUrls = False
        Me.Box.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Box.EnableAutoDragDrop = True
        Me.Box.Font = New System.Drawing.Font("Courier New", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Box.ForeColor = System.Drawing.Color.Black
        Me.Box.HideSelection = False
        Me.Box.HighlightColor = Custi.RtfColor.White
        Me.Box.Location = New System.Drawing.Point(0, 0)
        Me.Box.MaxUndoRedoSteps = 10
        Me.Box.Name = "Box"
        Me.Box.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedBoth
        Me.Box.SelectionAlignment = Global.TextAlign.Left
        Me.Box.Size = New System.Drawing.Size(490, 369)
        Me.Box.TabIndex = 0
        Me.Box.Text = ""
        Me.Box.TextColor = Custi.RtfColor.Black
        AddHandler Me.Box.KeyDown, AddressOf KeyPr
        AddHandler Me.Box.VScroll, AddressOf Scroll
        AddHandler Me.Box.SelectionChanged, AddressOf UpdLine
        AddHandler Me.Box.Enter, AddressOf EnEdit
        AddHandler Me.Box.Leave, AddressOf DiEdit
        AddHandler Me.Box.DragEnter, AddressOf BoxEnt
        AddHandler Me.Box.TextChanged, AddressOf TChange
        '
        'CaxView
        '
        Me.CaxView.Dock = System.Windows.Forms.DockStyle.Right
        Me.CaxView.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaxView.FullRowSelect = True
        Me.CaxView.ImageIndex = 0
        Me.CaxView.ImageList = Me.CaxImg
        Me.CaxView.Indent = 16
        Me.CaxView.Location = New System.Drawing.Point(498, 0)
        Me.CaxView.Name = "CaxView"
        Me.CaxView.SelectedImageIndex = 0
        Me.CaxView.Size = New System.Drawing.Size(170, 398)
        Me.CaxView.TabIndex = 2
        AddHandler Me.CaxView.BeforeExpand, AddressOf CaxExp
        AddHandler Me.CaxView.AfterSelect, AddressOf CaxSel
        '
        'CaxImg
        '
        Me.CaxImg.ImageStream = CType(resources.GetObject("CaxImg.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.CaxImg.TransparentColor = System.Drawing.Color.Transparent
        Me.CaxImg.Images.SetKeyName(0, "FOLDER.ICO")
        Me.CaxImg.Images.SetKeyName(1, "DVDFolderXP.ico")
        Me.CaxImg.Images.SetKeyName(2, "DOCL.ICO")
        '
        'StatusStrip
        '
        Me.StatusStrip.AutoSize = False
        Me.StatusStrip.BackColor = System.Drawing.Color.Lavender
        Me.StatusStrip.BackgroundImage = Global.Caditor.Properties.Resources.footer
        Me.StatusStrip.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel, Me.CurLine})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 447)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Padding = New System.Windows.Forms.Padding(2, 0, 19, 0)
        Me.StatusStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.StatusStrip.Size = New System.Drawing.Size(690, 24)
        Me.StatusStrip.SizingGrip = False
        Me.StatusStrip.StatusStripForeColor = System.Drawing.Color.WhiteSmoke
        Me.StatusStrip.StatusStripGradientBegin = System.Drawing.Color.Black
        Me.StatusStrip.StatusStripGradientEnd = System.Drawing.Color.DimGray
        Me.StatusStrip.TabIndex = 5
        Me.StatusStrip.Text = "StatusStrip"
        '
        'StatusLabel
        '
        Me.StatusLabel.BackColor = System.Drawing.SystemColors.Control
        Me.StatusLabel.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.StatusLabel.ForeColor = System.Drawing.Color.MidnightBlue
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(71, 19)
        Me.StatusLabel.Text = "Loading..."
        '
        'CurLine
        '
        Me.CurLine.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CurLine.ForeColor = System.Drawing.Color.MidnightBlue
        Me.CurLine.Name = "CurLine"
        Me.CurLine.Size = New System.Drawing.Size(598, 19)
        Me.CurLine.Spring = True
        Me.CurLine.Text = "Line 1/1"
        '
        'DevBar
        '
        Me.DevBar.BackgroundImage = Global.Caditor.Properties.Resources.rtfbar
        Me.DevBar.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DevBar.ForeColor = System.Drawing.Color.Lavender
        Me.DevBar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.DevBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DevNew, Me.DevOpen, Me.DevSave, Me.DevPrint, Me.DevSep0, Me.UndoBtn, Me.RedoBtn, Me.DevSep1, Me.DevImport, Me.DevExport, Me.DevSep3, Me.DevDown, Me.DevUp, Me.DevSep4, Me.DevDB, Me.DevBuild, Me.DevBRun, Me.DevRun, Me.DevSep5, Me.SynBtn})
        Me.DevBar.Location = New System.Drawing.Point(0, 24)
        Me.DevBar.Name = "DevBar"
        Me.DevBar.Size = New System.Drawing.Size(690, 25)
        Me.DevBar.TabIndex = 2
        Me.DevBar.Text = "Developer Bar"
        Me.DevBar.ToolStripBorder = System.Drawing.Color.Lavender
        Me.DevBar.ToolStripContentPanelGradientBegin = System.Drawing.Color.Lavender
        Me.DevBar.ToolStripContentPanelGradientEnd = System.Drawing.Color.White
        Me.DevBar.ToolStripDropDownBackground = System.Drawing.Color.Lavender
        Me.DevBar.ToolStripForeColor = System.Drawing.Color.Lavender
        Me.DevBar.ToolStripGradientBegin = System.Drawing.Color.LightSteelBlue
        Me.DevBar.ToolStripGradientEnd = System.Drawing.Color.White
        Me.DevBar.ToolStripGradientMiddle = System.Drawing.Color.Lavender
        '
        'DevNew
        '
        Me.DevNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.DevNew.Image = CType(resources.GetObject("DevNew.Image"), System.Drawing.Image)
        Me.DevNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DevNew.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.DevNew.Name = "DevNew"
        Me.DevNew.Size = New System.Drawing.Size(23, 22)
        Me.DevNew.Text = "New"
        AddHandler Me.DevNew.Click, AddressOf NewFile
        '
        'DevOpen
        '
        Me.DevOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.DevOpen.Image = CType(resources.GetObject("DevOpen.Image"), System.Drawing.Image)
        Me.DevOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DevOpen.Name = "DevOpen"
        Me.DevOpen.Size = New System.Drawing.Size(23, 22)
        Me.DevOpen.Text = "Open"
        AddHandler Me.DevOpen.Click, AddressOf OpenDialog
        '
        'DevSave
        '
        Me.DevSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.DevSave.Image = CType(resources.GetObject("DevSave.Image"), System.Drawing.Image)
        Me.DevSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DevSave.Name = "DevSave"
        Me.DevSave.Size = New System.Drawing.Size(23, 22)
        Me.DevSave.Text = "Save"
        AddHandler Me.DevSave.Click, AddressOf SaveFile
        '
        'DevPrint
        '
        Me.DevPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.DevPrint.Image = CType(resources.GetObject("DevPrint.Image"), System.Drawing.Image)
        Me.DevPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DevPrint.Name = "DevPrint"
        Me.DevPrint.Size = New System.Drawing.Size(23, 22)
        Me.DevPrint.Text = "Print"
        AddHandler Me.DevPrint.Click, AddressOf DoPrint
        '
        'DevSep0
        '
        Me.DevSep0.Name = "DevSep0"
        Me.DevSep0.Size = New System.Drawing.Size(6, 25)
        '
        'UndoBtn
        '
        Me.UndoBtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.UndoBtn.Image = Global.Caditor.Properties.Resources.undo
        Me.UndoBtn.ImageTransparentColor = System.Drawing.Color.White
        Me.UndoBtn.Name = "UndoBtn"
        Me.UndoBtn.Size = New System.Drawing.Size(23, 22)
        Me.UndoBtn.Text = "Undo"
        AddHandler Me.UndoBtn.Click, AddressOf Undo
        '
        'RedoBtn
        '
        Me.RedoBtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.RedoBtn.Image = Global.Caditor.Properties.Resources.redo
        Me.RedoBtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RedoBtn.Name = "RedoBtn"
        Me.RedoBtn.Size = New System.Drawing.Size(23, 22)
        Me.RedoBtn.Text = "Redo"
        AddHandler Me.RedoBtn.Click, AddressOf Redo
        '
        'DevSep1
        '
        Me.DevSep1.Name = "DevSep1"
        Me.DevSep1.Size = New System.Drawing.Size(6, 25)
        '
        'DevImport
        '
        Me.DevImport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.DevImport.Image = CType(resources.GetObject("DevImport.Image"), System.Drawing.Image)
        Me.DevImport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DevImport.Name = "DevImport"
        Me.DevImport.Size = New System.Drawing.Size(23, 22)
        Me.DevImport.Text = "Import SYNOLOR"
        AddHandler Me.DevImport.Click, AddressOf ImportSynolor
        '
        'DevExport
        '
        Me.DevExport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.DevExport.Image = CType(resources.GetObject("DevExport.Image"), System.Drawing.Image)
        Me.DevExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DevExport.Name = "DevExport"
        Me.DevExport.Size = New System.Drawing.Size(23, 22)
        Me.DevExport.Text = "Export SYNOLOR"
        AddHandler Me.DevExport.Click, AddressOf ExportClick
        '
        'DevSep3
        '
        Me.DevSep3.Name = "DevSep3"
        Me.DevSep3.Size = New System.Drawing.Size(6, 25)
        '
        'DevDown
        '
        Me.DevDown.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.DevDown.Image = Global.Caditor.Properties.Resources.downl
        Me.DevDown.ImageTransparentColor = System.Drawing.Color.White
        Me.DevDown.Name = "DevDown"
        Me.DevDown.Size = New System.Drawing.Size(23, 22)
        Me.DevDown.Text = "Download"
        AddHandler Me.DevDown.Click, AddressOf DownlC
        '
        'DevUp
        '
        Me.DevUp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.DevUp.Image = Global.Caditor.Properties.Resources.upload
        Me.DevUp.ImageTransparentColor = System.Drawing.Color.White
        Me.DevUp.Name = "DevUp"
        Me.DevUp.Size = New System.Drawing.Size(23, 22)
        Me.DevUp.Text = "Upload"
        AddHandler Me.DevUp.Click, AddressOf UploadC
        '
        'DevSep4
        '
        Me.DevSep4.Name = "DevSep4"
        Me.DevSep4.Size = New System.Drawing.Size(6, 25)
        '
        'DevDB
        '
        Me.DevDB.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.DevDB.Image = Global.Caditor.Properties.Resources.direct
        Me.DevDB.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DevDB.Name = "DevDB"
        Me.DevDB.Size = New System.Drawing.Size(23, 22)
        Me.DevDB.Text = "Direct Build"
        AddHandler Me.DevDB.Click, AddressOf DoDirectB
        '
        'DevBuild
        '
        Me.DevBuild.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.DevBuild.Image = Global.Caditor.Properties.Resources.build
        Me.DevBuild.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DevBuild.Name = "DevBuild"
        Me.DevBuild.Size = New System.Drawing.Size(23, 22)
        Me.DevBuild.Text = "Build"
        AddHandler Me.DevBuild.Click, AddressOf Build
        '
        'DevBRun
        '
        Me.DevBRun.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.DevBRun.Image = Global.Caditor.Properties.Resources.buildrun
        Me.DevBRun.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DevBRun.Name = "DevBRun"
        Me.DevBRun.Size = New System.Drawing.Size(23, 22)
        Me.DevBRun.Text = "Build and Run"
        AddHandler Me.DevBRun.Click, AddressOf BRun
        '
        'DevRun
        '
        Me.DevRun.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.DevRun.Image = Global.Caditor.Properties.Resources.run
        Me.DevRun.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DevRun.Name = "DevRun"
        Me.DevRun.Size = New System.Drawing.Size(23, 22)
        Me.DevRun.Text = "Run"
        AddHandler Me.DevRun.Click, AddressOf DoRun
        '
        'DevSep5
        '
        Me.DevSep5.Name = "DevSep5"
        Me.DevSep5.Size = New System.Drawing.Size(6, 25)
        '
        'SynBtn
        '
        Me.SynBtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SynBtn.Image = CType(resources.GetObject("SynBtn.Image"), System.Drawing.Image)
        Me.SynBtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SynBtn.Name = "SynBtn"
        Me.SynBtn.Size = New System.Drawing.Size(23, 22)
        Me.SynBtn.Text = "Dasyn"
        AddHandler Me.SynBtn.Click, AddressOf SyntaxBox
        '
        'RTFbar
        '
        Me.RTFbar.BackgroundImage = Global.Caditor.Properties.Resources.rtfbar
        Me.RTFbar.ForeColor = System.Drawing.Color.Lavender
        Me.RTFbar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.RTFbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FontFace, Me.FontSize, Me.BoldButton, Me.ItalicButton, Me.UnderlineButton, Me.StrikeButton, Me.RTFSep1, Me.AlignLeft, Me.AlignCenter, Me.AlignRight, Me.Justify, Me.RTFSep2, Me.ColorButton, Me.RTFimg})
        Me.RTFbar.Location = New System.Drawing.Point(0, 24)
        Me.RTFbar.Name = "RTFbar"
        Me.RTFbar.Size = New System.Drawing.Size(690, 25)
        Me.RTFbar.TabIndex = 2
        Me.RTFbar.Text = "Rich Text Bar"
        Me.RTFbar.ToolStripBorder = System.Drawing.Color.Lavender
        Me.RTFbar.ToolStripContentPanelGradientBegin = System.Drawing.Color.Lavender
        Me.RTFbar.ToolStripContentPanelGradientEnd = System.Drawing.Color.White
        Me.RTFbar.ToolStripDropDownBackground = System.Drawing.Color.Lavender
        Me.RTFbar.ToolStripForeColor = System.Drawing.Color.Lavender
        Me.RTFbar.ToolStripGradientBegin = System.Drawing.Color.LightSteelBlue
        Me.RTFbar.ToolStripGradientEnd = System.Drawing.Color.White
        Me.RTFbar.ToolStripGradientMiddle = System.Drawing.Color.Lavender
        Me.RTFbar.Visible = False
        '
        'FontFace
        '
        Me.FontFace.Margin = New System.Windows.Forms.Padding(15, 0, 1, 0)
        Me.FontFace.Name = "FontFace"
        Me.FontFace.Size = New System.Drawing.Size(150, 25)
        Me.FontFace.Text = "Courier New"
        AddHandler Me.FontFace.TextChanged, AddressOf TUpdated
        '
        'FontSize
        '
        Me.FontSize.AutoSize = False
        Me.FontSize.Items.AddRange(New Object() {"5", "6", "7", "8", "9", "10", "12", "14", "18", "20", "24", "28", "32", "36", "48", "72"})
        Me.FontSize.Name = "FontSize"
        Me.FontSize.Size = New System.Drawing.Size(50, 21)
        Me.FontSize.Text = "11"
        AddHandler Me.FontSize.SelectedIndexChanged, AddressOf UpdFSize
        AddHandler Me.FontSize.KeyPress, AddressOf PressFont
        '
        'BoldButton
        '
        Me.BoldButton.CheckOnClick = True
        Me.BoldButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BoldButton.Image = Global.Caditor.Properties.Resources.bold
        Me.BoldButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BoldButton.Name = "BoldButton"
        Me.BoldButton.Size = New System.Drawing.Size(23, 22)
        Me.BoldButton.Text = "Bold"
        AddHandler Me.BoldButton.Click, AddressOf MakeBold
        '
        'ItalicButton
        '
        Me.ItalicButton.CheckOnClick = True
        Me.ItalicButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ItalicButton.Image = Global.Caditor.Properties.Resources.italic
        Me.ItalicButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ItalicButton.Name = "ItalicButton"
        Me.ItalicButton.Size = New System.Drawing.Size(23, 22)
        Me.ItalicButton.Text = "Italic"
        AddHandler Me.ItalicButton.Click, AddressOf MakeItalic
        '
        'UnderlineButton
        '
        Me.UnderlineButton.CheckOnClick = True
        Me.UnderlineButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.UnderlineButton.Image = Global.Caditor.Properties.Resources.underline
        Me.UnderlineButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.UnderlineButton.Name = "UnderlineButton"
        Me.UnderlineButton.Size = New System.Drawing.Size(23, 22)
        Me.UnderlineButton.Text = "Underline"
        AddHandler Me.UnderlineButton.Click, AddressOf MakeUnder
        '
        'StrikeButton
        '
        Me.StrikeButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.StrikeButton.Image = Global.Caditor.Properties.Resources.strike
        Me.StrikeButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.StrikeButton.Name = "StrikeButton"
        Me.StrikeButton.Size = New System.Drawing.Size(23, 22)
        Me.StrikeButton.Text = "Strikeout"
        AddHandler Me.StrikeButton.Click, AddressOf MakeStrike
        '
        'RTFSep1
        '
        Me.RTFSep1.Name = "RTFSep1"
        Me.RTFSep1.Size = New System.Drawing.Size(6, 25)
        '
        'AlignLeft
        '
        Me.AlignLeft.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.AlignLeft.Image = Global.Caditor.Properties.Resources.align_left
        Me.AlignLeft.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AlignLeft.Name = "AlignLeft"
        Me.AlignLeft.Size = New System.Drawing.Size(23, 22)
        Me.AlignLeft.Text = "Align Left"
        AddHandler Me.AlignLeft.Click, AddressOf MakeLeft
        '
        'AlignCenter
        '
        Me.AlignCenter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.AlignCenter.Image = Global.Caditor.Properties.Resources.align_center
        Me.AlignCenter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AlignCenter.Name = "AlignCenter"
        Me.AlignCenter.Size = New System.Drawing.Size(23, 22)
        Me.AlignCenter.Text = "Align Center"
        AddHandler Me.AlignCenter.Click, AddressOf MakeCenter
        '
        'AlignRight
        '
        Me.AlignRight.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.AlignRight.Image = Global.Caditor.Properties.Resources.align_right
        Me.AlignRight.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AlignRight.Name = "AlignRight"
        Me.AlignRight.Size = New System.Drawing.Size(23, 22)
        Me.AlignRight.Text = "Align Right"
        AddHandler Me.AlignRight.Click, AddressOf MakeRight
        '
        'Justify
        '
        Me.Justify.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Justify.Image = Global.Caditor.Properties.Resources.justify
        Me.Justify.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Justify.Name = "Justify"
        Me.Justify.Size = New System.Drawing.Size(23, 22)
        Me.Justify.Text = "Justify"
        AddHandler Me.Justify.Click, AddressOf MakeJust
        '
        'RTFSep2
        '
        Me.RTFSep2.Name = "RTFSep2"
        Me.RTFSep2.Size = New System.Drawing.Size(6, 25)
        '
        'ColorButton
        '
        Me.ColorButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ColorButton.Image = Global.Caditor.Properties.Resources.textcolor
        Me.ColorButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ColorButton.Name = "ColorButton"
        Me.ColorButton.Size = New System.Drawing.Size(23, 22)
        Me.ColorButton.Text = "Font Color"
        AddHandler Me.ColorButton.Click, AddressOf ChooseColor
        '
        'RTFimg
        '
        Me.RTFimg.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.RTFimg.Image = CType(resources.GetObject("RTFimg.Image"), System.Drawing.Image)
        Me.RTFimg.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RTFimg.Name = "RTFimg"
        Me.RTFimg.Size = New System.Drawing.Size(23, 22)
        Me.RTFimg.Text = "Insert Image"
        AddHandler Me.RTFimg.Click, AddressOf AddImg
        '
        'MainMenu
        '
        Me.MainMenu.AutoSize = False
        Me.MainMenu.BackColor = System.Drawing.Color.Ivory
        Me.MainMenu.BackgroundImage = Global.Caditor.Properties.Resources.header
        Me.MainMenu.Font = New System.Drawing.Font("Verdana", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainMenu.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.MainMenu.ImageMarginGradientBegin = System.Drawing.Color.LightSteelBlue
        Me.MainMenu.ImageMarginGradientEnd = System.Drawing.Color.White
        Me.MainMenu.ImageMarginGradientMiddle = System.Drawing.Color.Lavender
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.EditMenu, Me.ViewMenu, Me.ToolsMenu, Me.ClugsMenu, Me.HelpMenu, Me.CloseX, Me.FindBox, Me.FindLbl})
        Me.MainMenu.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu.MenuBorder = System.Drawing.Color.Black
        Me.MainMenu.MenuItemBorder = System.Drawing.Color.Black
        Me.MainMenu.MenuItemPressedGradientBegin = System.Drawing.Color.White
        Me.MainMenu.MenuItemPressedGradientEnd = System.Drawing.Color.White
        Me.MainMenu.MenuItemPressedGradientMiddle = System.Drawing.Color.White
        Me.MainMenu.MenuItemSelected = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MainMenu.MenuItemSelectedGradientBegin = System.Drawing.Color.Lavender
        Me.MainMenu.MenuItemSelectedGradientEnd = System.Drawing.Color.White
        Me.MainMenu.MenuStripForeColor = System.Drawing.Color.WhiteSmoke
        Me.MainMenu.MenuStripGradientBegin = System.Drawing.Color.Lavender
        Me.MainMenu.MenuStripGradientEnd = System.Drawing.Color.White
        Me.MainMenu.Name = "MainMenu"
        Me.MainMenu.Padding = New System.Windows.Forms.Padding(8, 3, 0, 3)
        Me.MainMenu.ShowItemToolTips = True
        Me.MainMenu.Size = New System.Drawing.Size(690, 24)
        Me.MainMenu.TabIndex = 0
        Me.MainMenu.Text = "Main Menu"
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ItemNew, Me.FileSep1, Me.ItemOpen, Me.ItemReopen, Me.FileSep2, Me.ItemSave, Me.ItemSaveas, Me.FileSep3, Me.ItemPrint, Me.ItemPPreview, Me.ItemPSetup, Me.FileSep35, Me.ItemRecent, Me.FileSep4, Me.ItemExit})
        Me.FileMenu.ForeColor = System.Drawing.Color.Black
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Size = New System.Drawing.Size(40, 18)
        Me.FileMenu.Text = "File"
        '
        'ItemNew
        '
        Me.ItemNew.Image = CType(resources.GetObject("ItemNew.Image"), System.Drawing.Image)
        Me.ItemNew.Name = "ItemNew"
        Me.ItemNew.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.ItemNew.Size = New System.Drawing.Size(157, 22)
        Me.ItemNew.Text = "New"
        Me.ItemNew.ToolTipText = "New Tab"
        AddHandler Me.ItemNew.Click, AddressOf NewFile
        '
        'FileSep1
        '
        Me.FileSep1.Name = "FileSep1"
        Me.FileSep1.Size = New System.Drawing.Size(154, 6)
        '
        'ItemOpen
        '
        Me.ItemOpen.Image = CType(resources.GetObject("ItemOpen.Image"), System.Drawing.Image)
        Me.ItemOpen.Name = "ItemOpen"
        Me.ItemOpen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.ItemOpen.Size = New System.Drawing.Size(157, 22)
        Me.ItemOpen.Text = "Open"
        Me.ItemOpen.ToolTipText = "Open file from disk"
        AddHandler Me.ItemOpen.Click, AddressOf OpenDialog
        '
        'ItemReopen
        '
        Me.ItemReopen.Name = "ItemReopen"
        Me.ItemReopen.Size = New System.Drawing.Size(157, 22)
        Me.ItemReopen.Text = "Reopen File"
        AddHandler Me.ItemReopen.Click, AddressOf Reopen
        '
        'FileSep2
        '
        Me.FileSep2.Name = "FileSep2"
        Me.FileSep2.Size = New System.Drawing.Size(154, 6)
        '
        'ItemSave
        '
        Me.ItemSave.Image = CType(resources.GetObject("ItemSave.Image"), System.Drawing.Image)
        Me.ItemSave.Name = "ItemSave"
        Me.ItemSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.ItemSave.Size = New System.Drawing.Size(157, 22)
        Me.ItemSave.Text = "Save"
        Me.ItemSave.ToolTipText = "Save current file"
        AddHandler Me.ItemSave.Click, AddressOf SaveFile
        '
        'ItemSaveas
        '
        Me.ItemSaveas.Name = "ItemSaveas"
        Me.ItemSaveas.Size = New System.Drawing.Size(157, 22)
        Me.ItemSaveas.Text = "Save As"
        Me.ItemSaveas.ToolTipText = "Save file to location"
        AddHandler Me.ItemSaveas.Click, AddressOf Saveas
        '
        'FileSep3
        '
        Me.FileSep3.Name = "FileSep3"
        Me.FileSep3.Size = New System.Drawing.Size(154, 6)
        '
        'ItemPrint
        '
        Me.ItemPrint.Image = CType(resources.GetObject("ItemPrint.Image"), System.Drawing.Image)
        Me.ItemPrint.Name = "ItemPrint"
        Me.ItemPrint.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.ItemPrint.Size = New System.Drawing.Size(157, 22)
        Me.ItemPrint.Text = "Print"
        Me.ItemPrint.ToolTipText = "Print current text"
        AddHandler Me.ItemPrint.Click, AddressOf DoPrint
        '
        'ItemPPreview
        '
        Me.ItemPPreview.Name = "ItemPPreview"
        Me.ItemPPreview.Size = New System.Drawing.Size(157, 22)
        Me.ItemPPreview.Text = "Print Preview"
        Me.ItemPPreview.ToolTipText = "Show a print preview"
        AddHandler Me.ItemPPreview.Click, AddressOf PPreview
        '
        'ItemPSetup
        '
        Me.ItemPSetup.Name = "ItemPSetup"
        Me.ItemPSetup.Size = New System.Drawing.Size(157, 22)
        Me.ItemPSetup.Text = "Page Setup"
        Me.ItemPSetup.ToolTipText = "View page setup"
        AddHandler Me.ItemPSetup.Click, AddressOf PageS
        '
        'FileSep35
        '
        Me.FileSep35.Name = "FileSep35"
        Me.FileSep35.Size = New System.Drawing.Size(154, 6)
        '
        'ItemRecent
        '
        Me.ItemRecent.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ItemClear, Me.RecSep, Me.I1, Me.I2, Me.I3, Me.I4})
        Me.ItemRecent.Name = "ItemRecent"
        Me.ItemRecent.Size = New System.Drawing.Size(157, 22)
        Me.ItemRecent.Text = "Recent Files"
        Me.ItemRecent.ToolTipText = "List of recently opened files"
        '
        'ItemClear
        '
        Me.ItemClear.Name = "ItemClear"
        Me.ItemClear.Size = New System.Drawing.Size(133, 22)
        Me.ItemClear.Text = "Clear List"
        Me.ItemClear.ToolTipText = "Clear file list"
        AddHandler Me.ItemClear.Click, AddressOf ClearList
        '
        'RecSep
        '
        Me.RecSep.Name = "RecSep"
        Me.RecSep.Size = New System.Drawing.Size(130, 6)
        '
        'I1
        '
        Me.I1.Name = "I1"
        Me.I1.Size = New System.Drawing.Size(133, 22)
        Me.I1.Text = "Item1"
        AddHandler Me.I1.Click, AddressOf GoTo1
        '
        'I2
        '
        Me.I2.Name = "I2"
        Me.I2.Size = New System.Drawing.Size(133, 22)
        Me.I2.Text = "Item2"
        AddHandler Me.I2.Click, AddressOf GoTo2
        '
        'I3
        '
        Me.I3.Name = "I3"
        Me.I3.Size = New System.Drawing.Size(133, 22)
        Me.I3.Text = "Item3"
        AddHandler Me.I3.Click, AddressOf GoTo3
        '
        'I4
        '
        Me.I4.Name = "I4"
        Me.I4.Size = New System.Drawing.Size(133, 22)
        Me.I4.Text = "Item4"
        AddHandler Me.I4.Click, AddressOf GoTo4
        '
        'FileSep4
        '
        Me.FileSep4.Name = "FileSep4"
        Me.FileSep4.Size = New System.Drawing.Size(154, 6)
        '
        'ItemExit
        '
        Me.ItemExit.Name = "ItemExit"
        Me.ItemExit.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.ItemExit.Size = New System.Drawing.Size(157, 22)
        Me.ItemExit.Text = "Exit"
        Me.ItemExit.ToolTipText = "Exit Caditor"
        AddHandler Me.ItemExit.Click, AddressOf Close
        '
        'EditMenu
        '
        Me.EditMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ItemUndo, Me.ItemRedo, Me.EditSep1, Me.ItemCut, Me.ItemCopy, Me.ItemPaste, Me.ItemDelete, Me.EditSep2, Me.ItemSAll, Me.EditSep3, Me.FindReplace, Me.ItemGoTo, Me.EditSep4, Me.ToUp, Me.ToLow, Me.InsertMenu, Me.EditSep5, Me.ItemLines})
        Me.EditMenu.ForeColor = System.Drawing.Color.Black
        Me.EditMenu.Name = "EditMenu"
        Me.EditMenu.Size = New System.Drawing.Size(43, 18)
        Me.EditMenu.Text = "Edit"
        '
        'ItemUndo
        '
        Me.ItemUndo.Image = Global.Caditor.Properties.Resources.undo
        Me.ItemUndo.Name = "ItemUndo"
        Me.ItemUndo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.ItemUndo.Size = New System.Drawing.Size(201, 22)
        Me.ItemUndo.Text = "Undo"
        Me.ItemUndo.ToolTipText = "Undo last change"
        AddHandler Me.ItemUndo.Click, AddressOf Undo
        '
        'ItemRedo
        '
        Me.ItemRedo.Image = Global.Caditor.Properties.Resources.redo
        Me.ItemRedo.Name = "ItemRedo"
        Me.ItemRedo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.ItemRedo.Size = New System.Drawing.Size(201, 22)
        Me.ItemRedo.Text = "Redo"
        Me.ItemRedo.ToolTipText = "Redo last revert"
        AddHandler Me.ItemRedo.Click, AddressOf Redo
        '
        'EditSep1
        '
        Me.EditSep1.Name = "EditSep1"
        Me.EditSep1.Size = New System.Drawing.Size(198, 6)
        '
        'ItemCut
        '
        Me.ItemCut.Name = "ItemCut"
        Me.ItemCut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.ItemCut.Size = New System.Drawing.Size(201, 22)
        Me.ItemCut.Text = "Cut"
        Me.ItemCut.ToolTipText = "Cut selected text to clipboard"
        AddHandler Me.ItemCut.Click, AddressOf Cut
        '
        'ItemCopy
        '
        Me.ItemCopy.Name = "ItemCopy"
        Me.ItemCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.ItemCopy.Size = New System.Drawing.Size(201, 22)
        Me.ItemCopy.Text = "Copy"
        Me.ItemCopy.ToolTipText = "Copy text to clipboard"
        AddHandler Me.ItemCopy.Click, AddressOf Copy
        '
        'ItemPaste
        '
        Me.ItemPaste.Name = "ItemPaste"
        Me.ItemPaste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.ItemPaste.Size = New System.Drawing.Size(201, 22)
        Me.ItemPaste.Text = "Paste"
        Me.ItemPaste.ToolTipText = "Paste text to clipboard"
        AddHandler Me.ItemPaste.Click, AddressOf Paste
        '
        'ItemDelete
        '
        Me.ItemDelete.Name = "ItemDelete"
        Me.ItemDelete.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Delete), System.Windows.Forms.Keys)
        Me.ItemDelete.Size = New System.Drawing.Size(201, 22)
        Me.ItemDelete.Text = "Delete"
        Me.ItemDelete.ToolTipText = "Delete selected text"
        AddHandler Me.ItemDelete.Click, AddressOf Delete
        '
        'EditSep2
        '
        Me.EditSep2.Name = "EditSep2"
        Me.EditSep2.Size = New System.Drawing.Size(198, 6)
        '
        'ItemSAll
        '
        Me.ItemSAll.Name = "ItemSAll"
        Me.ItemSAll.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.ItemSAll.Size = New System.Drawing.Size(201, 22)
        Me.ItemSAll.Text = "Select All"
        Me.ItemSAll.ToolTipText = "Select all in text box"
        AddHandler Me.ItemSAll.Click, AddressOf SelectAll
        '
        'EditSep3
        '
        Me.EditSep3.Name = "EditSep3"
        Me.EditSep3.Size = New System.Drawing.Size(198, 6)
        '
        'FindReplace
        '
        Me.FindReplace.Name = "FindReplace"
        Me.FindReplace.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.FindReplace.Size = New System.Drawing.Size(201, 22)
        Me.FindReplace.Text = "Find/Replace"
        AddHandler Me.FindReplace.Click, AddressOf Replace
        '
        'ItemGoTo
        '
        Me.ItemGoTo.Name = "ItemGoTo"
        Me.ItemGoTo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.ItemGoTo.Size = New System.Drawing.Size(201, 22)
        Me.ItemGoTo.Text = "Go To..."
        Me.ItemGoTo.ToolTipText = "Go to a line number"
        AddHandler Me.ItemGoTo.Click, AddressOf [GoTo]
        '
        'EditSep4
        '
        Me.EditSep4.Name = "EditSep4"
        Me.EditSep4.Size = New System.Drawing.Size(198, 6)
        '
        'ToUp
        '
        Me.ToUp.Name = "ToUp"
        Me.ToUp.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.ToUp.Size = New System.Drawing.Size(201, 22)
        Me.ToUp.Text = "To Upper"
        AddHandler Me.ToUp.Click, AddressOf ToUpper
        '
        'ToLow
        '
        Me.ToLow.Name = "ToLow"
        Me.ToLow.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.ToLow.Size = New System.Drawing.Size(201, 22)
        Me.ToLow.Text = "To Lower"
        AddHandler Me.ToLow.Click, AddressOf ToLower
        '
        'InsertMenu
        '
        Me.InsertMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TimeMenu, Me.ItemSpecial})
        Me.InsertMenu.Name = "InsertMenu"
        Me.InsertMenu.Size = New System.Drawing.Size(201, 22)
        Me.InsertMenu.Text = "Insert"
        '
        'TimeMenu
        '
        Me.TimeMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TimeMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ItemDate, Me.ItemTime, Me.ItemUTC})
        Me.TimeMenu.Name = "TimeMenu"
        Me.TimeMenu.Size = New System.Drawing.Size(192, 22)
        Me.TimeMenu.Text = "Time/Date"
        '
        'ItemDate
        '
        Me.ItemDate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ItemDate.Name = "ItemDate"
        Me.ItemDate.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.ItemDate.Size = New System.Drawing.Size(184, 22)
        Me.ItemDate.Text = "Insert Date"
        AddHandler Me.ItemDate.Click, AddressOf InsD
        '
        'ItemTime
        '
        Me.ItemTime.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ItemTime.Name = "ItemTime"
        Me.ItemTime.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.ItemTime.Size = New System.Drawing.Size(184, 22)
        Me.ItemTime.Text = "Insert Time"
        AddHandler Me.ItemTime.Click, AddressOf InsT
        '
        'ItemUTC
        '
        Me.ItemUTC.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ItemUTC.Name = "ItemUTC"
        Me.ItemUTC.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.ItemUTC.Size = New System.Drawing.Size(184, 22)
        Me.ItemUTC.Text = "Insert UTC"
        AddHandler Me.ItemUTC.Click, AddressOf InsUTC
        '
        'ItemSpecial
        '
        Me.ItemSpecial.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ItemSpecial.Name = "ItemSpecial"
        Me.ItemSpecial.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.ItemSpecial.Size = New System.Drawing.Size(192, 22)
        Me.ItemSpecial.Text = "Special Char"
        AddHandler Me.ItemSpecial.Click, AddressOf InsSpecial
        '
        'EditSep5
        '
        Me.EditSep5.Name = "EditSep5"
        Me.EditSep5.Size = New System.Drawing.Size(198, 6)
        '
        'ItemLines
        '
        Me.ItemLines.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LineLF, Me.LineCR})
        Me.ItemLines.Name = "ItemLines"
        Me.ItemLines.Size = New System.Drawing.Size(201, 22)
        Me.ItemLines.Text = "Line Endings"
        '
        'LineLF
        '
        Me.LineLF.Checked = True
        Me.LineLF.CheckOnClick = True
        Me.LineLF.CheckState = System.Windows.Forms.CheckState.Checked
        Me.LineLF.Name = "LineLF"
        Me.LineLF.Size = New System.Drawing.Size(114, 22)
        Me.LineLF.Text = "LF - \n"
        AddHandler Me.LineLF.Click, AddressOf LFclick
        '
        'LineCR
        '
        Me.LineCR.Checked = True
        Me.LineCR.CheckOnClick = True
        Me.LineCR.CheckState = System.Windows.Forms.CheckState.Checked
        Me.LineCR.Name = "LineCR"
        Me.LineCR.Size = New System.Drawing.Size(114, 22)
        Me.LineCR.Text = "CR - \r"
        AddHandler Me.LineCR.Click, AddressOf CRclick
        '
        'ViewMenu
        '
        Me.ViewMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ItemDev, Me.ItemRTF, Me.ViewSep, Me.FormatM, Me.FavMenu, Me.ViewSep2, Me.ItemCaxer})
        Me.ViewMenu.ForeColor = System.Drawing.Color.Black
        Me.ViewMenu.Name = "ViewMenu"
        Me.ViewMenu.Size = New System.Drawing.Size(49, 18)
        Me.ViewMenu.Text = "View"
        '
        'ItemDev
        '
        Me.ItemDev.Checked = True
        Me.ItemDev.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.ItemDev.Name = "ItemDev"
        Me.ItemDev.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.ItemDev.Size = New System.Drawing.Size(179, 22)
        Me.ItemDev.Text = "Developer"
        Me.ItemDev.ToolTipText = "View developer mode"
        AddHandler Me.ItemDev.Click, AddressOf ViewDev
        '
        'ItemRTF
        '
        Me.ItemRTF.Name = "ItemRTF"
        Me.ItemRTF.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.ItemRTF.Size = New System.Drawing.Size(179, 22)
        Me.ItemRTF.Text = "Rich Text"
        Me.ItemRTF.ToolTipText = "View Rich Text mode"
        AddHandler Me.ItemRTF.Click, AddressOf ViewRTF
        '
        'ViewSep
        '
        Me.ViewSep.Name = "ViewSep"
        Me.ViewSep.Size = New System.Drawing.Size(176, 6)
        '
        'FormatM
        '
        Me.FormatM.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ItemANSI, Me.ItemAscii, Me.ItemBeu, Me.ItemUni, Me.ItemUtf7, Me.ItemUtf8, Me.ItemUtf32})
        Me.FormatM.Name = "FormatM"
        Me.FormatM.Size = New System.Drawing.Size(179, 22)
        Me.FormatM.Text = "Encoding"
        Me.FormatM.ToolTipText = "Select file encoding"
        '
        'ItemANSI
        '
        Me.ItemANSI.Checked = True
        Me.ItemANSI.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.ItemANSI.Name = "ItemANSI"
        Me.ItemANSI.Size = New System.Drawing.Size(140, 22)
        Me.ItemANSI.Text = "ANSI"
        AddHandler Me.ItemANSI.Click, AddressOf MakeANSI
        '
        'ItemAscii
        '
        Me.ItemAscii.Name = "ItemAscii"
        Me.ItemAscii.Size = New System.Drawing.Size(140, 22)
        Me.ItemAscii.Text = "ASCII"
        AddHandler Me.ItemAscii.Click, AddressOf MakeAscii
        '
        'ItemBeu
        '
        Me.ItemBeu.Name = "ItemBeu"
        Me.ItemBeu.Size = New System.Drawing.Size(140, 22)
        Me.ItemBeu.Text = "Big Endian"
        AddHandler Me.ItemBeu.Click, AddressOf MakeBeu
        '
        'ItemUni
        '
        Me.ItemUni.Name = "ItemUni"
        Me.ItemUni.Size = New System.Drawing.Size(140, 22)
        Me.ItemUni.Text = "Unicode"
        AddHandler Me.ItemUni.Click, AddressOf MakeUnicode
        '
        'ItemUtf7
        '
        Me.ItemUtf7.Name = "ItemUtf7"
        Me.ItemUtf7.Size = New System.Drawing.Size(140, 22)
        Me.ItemUtf7.Text = "UTF-7"
        AddHandler Me.ItemUtf7.Click, AddressOf MakeUtf7
        '
        'ItemUtf8
        '
        Me.ItemUtf8.Name = "ItemUtf8"
        Me.ItemUtf8.Size = New System.Drawing.Size(140, 22)
        Me.ItemUtf8.Text = "UTF-8"
        AddHandler Me.ItemUtf8.Click, AddressOf MakeUtf8
        '
        'ItemUtf32
        '
        Me.ItemUtf32.Name = "ItemUtf32"
        Me.ItemUtf32.Size = New System.Drawing.Size(140, 22)
        Me.ItemUtf32.Text = "UTF-32"
        AddHandler Me.ItemUtf32.Click, AddressOf MakeUtf32
        '
        'FavMenu
        '
        Me.FavMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NoFavItem})
        Me.FavMenu.Name = "FavMenu"
        Me.FavMenu.Size = New System.Drawing.Size(179, 22)
        Me.FavMenu.Text = "Favorites"
        Me.FavMenu.ToolTipText = "List of marked favorites"
        '
        'NoFavItem
        '
        Me.NoFavItem.Enabled = False
        Me.NoFavItem.Name = "NoFavItem"
        Me.NoFavItem.Size = New System.Drawing.Size(131, 22)
        Me.NoFavItem.Text = "No Items"
        '
        'ViewSep2
        '
        Me.ViewSep2.Name = "ViewSep2"
        Me.ViewSep2.Size = New System.Drawing.Size(176, 6)
        '
        'ItemCaxer
        '
        Me.ItemCaxer.Checked = True
        Me.ItemCaxer.CheckOnClick = True
        Me.ItemCaxer.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ItemCaxer.Name = "ItemCaxer"
        Me.ItemCaxer.Size = New System.Drawing.Size(179, 22)
        Me.ItemCaxer.Text = "Caxer Explorer"
        AddHandler Me.ItemCaxer.Click, AddressOf ShowCaxer
        '
        'ToolsMenu
        '
        Me.ToolsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DevMenu, Me.CompilerM, Me.FTPMenu, Me.ToolSep1, Me.ItemSyn, Me.ItemTheme, Me.ItemSettings})
        Me.ToolsMenu.ForeColor = System.Drawing.Color.Black
        Me.ToolsMenu.Name = "ToolsMenu"
        Me.ToolsMenu.Size = New System.Drawing.Size(52, 18)
        Me.ToolsMenu.Text = "Tools"
        '
        'DevMenu
        '
        Me.DevMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ItemImport, Me.ItemExport})
        Me.DevMenu.Image = CType(resources.GetObject("DevMenu.Image"), System.Drawing.Image)
        Me.DevMenu.Name = "DevMenu"
        Me.DevMenu.Size = New System.Drawing.Size(154, 22)
        Me.DevMenu.Text = "Synolor"
        Me.DevMenu.ToolTipText = "Import/export encrypted files"
        '
        'ItemImport
        '
        Me.ItemImport.Enabled = False
        Me.ItemImport.Image = CType(resources.GetObject("ItemImport.Image"), System.Drawing.Image)
        Me.ItemImport.Name = "ItemImport"
        Me.ItemImport.Size = New System.Drawing.Size(151, 22)
        Me.ItemImport.Text = "Decrypt Synolor"
        AddHandler Me.ItemImport.Click, AddressOf ImportSynolor
        '
        'ItemExport
        '
        Me.ItemExport.Enabled = False
        Me.ItemExport.Image = CType(resources.GetObject("ItemExport.Image"), System.Drawing.Image)
        Me.ItemExport.Name = "ItemExport"
        Me.ItemExport.Size = New System.Drawing.Size(151, 22)
        Me.ItemExport.Text = "Encrypt Synolor"
        AddHandler Me.ItemExport.Click, AddressOf ExportClick
        '
        'CompilerM
        '
        Me.CompilerM.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ItemDBuild, Me.ItemBuild, Me.ItemBRun, Me.ItemRun})
        Me.CompilerM.Image = Global.Caditor.Properties.Resources.buildrun
        Me.CompilerM.Name = "CompilerM"
        Me.CompilerM.Size = New System.Drawing.Size(154, 22)
        Me.CompilerM.Text = "Compiler"
        '
        'ItemDBuild
        '
        Me.ItemDBuild.Image = Global.Caditor.Properties.Resources.direct
        Me.ItemDBuild.Name = "ItemDBuild"
        Me.ItemDBuild.Size = New System.Drawing.Size(160, 22)
        Me.ItemDBuild.Text = "Direct Build"
        AddHandler Me.ItemDBuild.Click, AddressOf DoDirectB
        '
        'ItemBuild
        '
        Me.ItemBuild.Image = Global.Caditor.Properties.Resources.build
        Me.ItemBuild.Name = "ItemBuild"
        Me.ItemBuild.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.ItemBuild.Size = New System.Drawing.Size(160, 22)
        Me.ItemBuild.Text = "Build"
        Me.ItemBuild.ToolTipText = "Compile current file"
        AddHandler Me.ItemBuild.Click, AddressOf Build
        '
        'ItemBRun
        '
        Me.ItemBRun.Image = Global.Caditor.Properties.Resources.buildrun
        Me.ItemBRun.Name = "ItemBRun"
        Me.ItemBRun.Size = New System.Drawing.Size(160, 22)
        Me.ItemBRun.Text = "Build and Run"
        AddHandler Me.ItemBRun.Click, AddressOf BRun
        '
        'ItemRun
        '
        Me.ItemRun.Image = Global.Caditor.Properties.Resources.run
        Me.ItemRun.Name = "ItemRun"
        Me.ItemRun.Size = New System.Drawing.Size(160, 22)
        Me.ItemRun.Text = "Run"
        AddHandler Me.ItemRun.Click, AddressOf DoRun
        '
        'FTPMenu
        '
        Me.FTPMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ItemUpload, Me.ItemDown})
        Me.FTPMenu.Image = Global.Caditor.Properties.Resources.upload
        Me.FTPMenu.Name = "FTPMenu"
        Me.FTPMenu.Size = New System.Drawing.Size(154, 22)
        Me.FTPMenu.Text = "FTP"
        Me.FTPMenu.ToolTipText = "Upload/Download through FTP"
        '
        'ItemUpload
        '
        Me.ItemUpload.Image = Global.Caditor.Properties.Resources.upload
        Me.ItemUpload.ImageTransparentColor = System.Drawing.Color.White
        Me.ItemUpload.Name = "ItemUpload"
        Me.ItemUpload.Size = New System.Drawing.Size(118, 22)
        Me.ItemUpload.Text = "Upload"
        AddHandler Me.ItemUpload.Click, AddressOf UploadC
        '
        'ItemDown
        '
        Me.ItemDown.Image = Global.Caditor.Properties.Resources.downl
        Me.ItemDown.ImageTransparentColor = System.Drawing.Color.White
        Me.ItemDown.Name = "ItemDown"
        Me.ItemDown.Size = New System.Drawing.Size(118, 22)
        Me.ItemDown.Text = "Downl."
        AddHandler Me.ItemDown.Click, AddressOf DownlC
        '
        'ToolSep1
        '
        Me.ToolSep1.Name = "ToolSep1"
        Me.ToolSep1.Size = New System.Drawing.Size(151, 6)
        '
        'ItemSyn
        '
        Me.ItemSyn.Image = CType(resources.GetObject("ItemSyn.Image"), System.Drawing.Image)
        Me.ItemSyn.Name = "ItemSyn"
        Me.ItemSyn.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.ItemSyn.Size = New System.Drawing.Size(154, 22)
        Me.ItemSyn.Text = "Dasyn"
        Me.ItemSyn.ToolTipText = "Syntax highlighting for the editor"
        AddHandler Me.ItemSyn.Click, AddressOf SyntaxBox
        '
        'ItemTheme
        '
        Me.ItemTheme.Name = "ItemTheme"
        Me.ItemTheme.Size = New System.Drawing.Size(154, 22)
        Me.ItemTheme.Text = "Themes"
        AddHandler Me.ItemTheme.Click, AddressOf StyleEdit
        '
        'ItemSettings
        '
        Me.ItemSettings.Name = "ItemSettings"
        Me.ItemSettings.Size = New System.Drawing.Size(154, 22)
        Me.ItemSettings.Text = "Settings"
        Me.ItemSettings.ToolTipText = "View and/or edit settings"
        AddHandler Me.ItemSettings.Click, AddressOf ShowSettings
        '
        'ClugsMenu
        '
        Me.ClugsMenu.ForeColor = System.Drawing.Color.Black
        Me.ClugsMenu.Name = "ClugsMenu"
        Me.ClugsMenu.Size = New System.Drawing.Size(54, 18)
        Me.ClugsMenu.Text = "Clugs"
        Me.ClugsMenu.ToolTipText = "Caditor plugins"
        '
        'HelpMenu
        '
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ItemUpdates, Me.ItemFeed, Me.HelpSep1, Me.ItemTips, Me.ItemOnline, Me.ItemDocs, Me.HelpSep2, Me.ItemAbout})
        Me.HelpMenu.ForeColor = System.Drawing.Color.Black
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Size = New System.Drawing.Size(47, 18)
        Me.HelpMenu.Text = "Help"
        '
        'ItemUpdates
        '
        Me.ItemUpdates.Image = Global.Caditor.Properties.Resources.downl
        Me.ItemUpdates.Name = "ItemUpdates"
        Me.ItemUpdates.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.ItemUpdates.Size = New System.Drawing.Size(172, 22)
        Me.ItemUpdates.Text = "Updater"
        Me.ItemUpdates.ToolTipText = "Check for updates to the app"
        AddHandler Me.ItemUpdates.Click, AddressOf CheckUpd
        '
        'ItemFeed
        '
        Me.ItemFeed.Name = "ItemFeed"
        Me.ItemFeed.Size = New System.Drawing.Size(172, 22)
        Me.ItemFeed.Text = "Feedback"
        AddHandler Me.ItemFeed.Click, AddressOf Feedback
        '
        'HelpSep1
        '
        Me.HelpSep1.Name = "HelpSep1"
        Me.HelpSep1.Size = New System.Drawing.Size(169, 6)
        '
        'ItemTips
        '
        Me.ItemTips.Name = "ItemTips"
        Me.ItemTips.Size = New System.Drawing.Size(172, 22)
        Me.ItemTips.Text = "Tips"
        AddHandler Me.ItemTips.Click, AddressOf ShowTips
        '
        'ItemOnline
        '
        Me.ItemOnline.Name = "ItemOnline"
        Me.ItemOnline.Size = New System.Drawing.Size(172, 22)
        Me.ItemOnline.Text = "Online Help"
        Me.ItemOnline.ToolTipText = "Get online help through Bridefen forums"
        AddHandler Me.ItemOnline.Click, AddressOf GoOnline
        '
        'ItemDocs
        '
        Me.ItemDocs.Name = "ItemDocs"
        Me.ItemDocs.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.ItemDocs.Size = New System.Drawing.Size(172, 22)
        Me.ItemDocs.Text = "Docs"
        Me.ItemDocs.ToolTipText = "View locally hosted documentation"
        AddHandler Me.ItemDocs.Click, AddressOf ViewContents
        '
        'HelpSep2
        '
        Me.HelpSep2.Name = "HelpSep2"
        Me.HelpSep2.Size = New System.Drawing.Size(169, 6)
        '
        'ItemAbout
        '
        Me.ItemAbout.Name = "ItemAbout"
        Me.ItemAbout.Size = New System.Drawing.Size(172, 22)
        Me.ItemAbout.Text = "About Caditor"
        Me.ItemAbout.ToolTipText = "Info about Caditor"
        AddHandler Me.ItemAbout.Click, AddressOf ViewAbout
        '
        'CloseX
        '
        Me.CloseX.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CloseX.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseX.ForeColor = System.Drawing.Color.MidnightBlue
        Me.CloseX.Name = "CloseX"
        Me.CloseX.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.CloseX.Size = New System.Drawing.Size(28, 18)
        Me.CloseX.Text = "X"
        AddHandler Me.CloseX.Click, AddressOf CloseTab
        '
        'FindBox
        '
        Me.FindBox.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.FindBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FindBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FindBox.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.FindBox.Margin = New System.Windows.Forms.Padding(1, 0, 5, 0)
        Me.FindBox.Name = "FindBox"
        Me.FindBox.Size = New System.Drawing.Size(120, 18)
        AddHandler Me.FindBox.KeyDown, AddressOf FindPress
        AddHandler Me.FindBox.MouseLeave, AddressOf FindBLv
        AddHandler Me.FindBox.MouseHover, AddressOf FindBHov
        '
        'FindLbl
        '
        Me.FindLbl.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.FindLbl.CheckOnClick = True
        Me.FindLbl.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FindLbl.ForeColor = System.Drawing.Color.MidnightBlue
        Me.FindLbl.Name = "FindLbl"
        Me.FindLbl.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.FindLbl.Size = New System.Drawing.Size(52, 18)
        Me.FindLbl.Text = "Find:"
        AddHandler Me.FindLbl.Click, AddressOf ShowFind
        '
        'autosave
        '
        Me.autosave.Enabled = True
        Me.autosave.Interval = 60000
        AddHandler Me.autosave.Tick, AddressOf SaveCur
        '
        'LNum
        '
        Me.LNum._SeeThroughMode_ = False
        Me.LNum.AutoSizing = True
        Me.LNum.BackgroundGradient_AlphaColor = System.Drawing.Color.Lavender
        Me.LNum.BackgroundGradient_BetaColor = System.Drawing.Color.White
        Me.LNum.BackgroundGradient_Direction = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.LNum.BorderLines_Color = System.Drawing.Color.SkyBlue
        Me.LNum.BorderLines_Style = System.Drawing.Drawing2D.DashStyle.Dot
        Me.LNum.BorderLines_Thickness = 1.0!
        Me.LNum.Dock = System.Windows.Forms.DockStyle.Left
        Me.LNum.DockSide = LineNums.LineNumberDockSide.Left
        Me.LNum.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LNum.ForeColor = System.Drawing.Color.SteelBlue
        Me.LNum.GridLines_Color = System.Drawing.Color.SteelBlue
        Me.LNum.GridLines_Style = System.Drawing.Drawing2D.DashStyle.Dot
        Me.LNum.GridLines_Thickness = 1.0!
        Me.LNum.LineNrs_Alignment = System.Drawing.ContentAlignment.TopRight
        Me.LNum.LineNrs_AntiAlias = False
        Me.LNum.LineNrs_AsHexadecimal = False
        Me.LNum.LineNrs_ClippedByItemRectangle = False
        Me.LNum.LineNrs_LeadingZeroes = False
        Me.LNum.LineNrs_Offset = New System.Drawing.Size(0, 0)
        Me.LNum.Location = New System.Drawing.Point(0, 49)
        Me.LNum.Margin = New System.Windows.Forms.Padding(0)
        Me.LNum.MarginLines_Color = System.Drawing.Color.SteelBlue
        Me.LNum.MarginLines_Side = LineNums.LineNumberDockSide.Right
        Me.LNum.MarginLines_Style = System.Drawing.Drawing2D.DashStyle.Solid
        Me.LNum.MarginLines_Thickness = 1.0!
        Me.LNum.Name = "LNum"
        Me.LNum.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.LNum.ParentBox = Me.Box
        Me.LNum.Show_BackgroundGradient = True
        Me.LNum.Show_BorderLines = True
        Me.LNum.Show_GridLines = True
        Me.LNum.Show_LineNrs = True
        Me.LNum.Show_MarginLines = True
        Me.LNum.Size = New System.Drawing.Size(22, 398)
        Me.LNum.TabIndex = 3
        '
        'Main
        '
        Me.AllowDrop = True
        Me.KeyPreview = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(690, 471)
        Me.Controls.Add(Me.FindPanel)
        Me.Controls.Add(Me.MainPan)
        Me.Controls.Add(Me.LNum)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.DevBar)
        Me.Controls.Add(Me.RTFbar)
        Me.Controls.Add(Me.MainMenu)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.FormStyleName = "Dena"
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(600, 400)
        Me.Name = "Main"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " New File - Caditor  '09 Daylight"
        AddHandler Me.Load, AddressOf Starting
        AddHandler Me.DragDrop, AddressOf DDrop
        AddHandler Me.DragEnter, AddressOf DEnter
        AddHandler Me.FormClosing, AddressOf MainClosing
        AddHandler Me.KeyDown, AddressOf Escape
        Me.TBRight.ResumeLayout(False)
        Me.FindPanel.ResumeLayout(False)
        Me.FindPanel.PerformLayout()
        Me.RightTabs.ResumeLayout(False)
        Me.MainPan.ResumeLayout(False)
        Me.MainTabs.ResumeLayout(False)
        Me.sTab.ResumeLayout(False)
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.DevBar.ResumeLayout(False)
        Me.DevBar.PerformLayout()
        Me.RTFbar.ResumeLayout(False)
        Me.RTFbar.PerformLayout()
        Me.MainMenu.ResumeLayout(False)
        Me.MainMenu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
