<System.ComponentModel.DesignerCategory("form")> _
Partial Class Settings
    Inherits Dena.Snow

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private WithEvents Lang As System.Windows.Forms.Label
    Private WithEvents LangBox As System.Windows.Forms.ComboBox
    Private WithEvents OKbutton As System.Windows.Forms.Button
    Private WithEvents CancelBtn As System.Windows.Forms.Button
    Private WithEvents ApplyBtn As System.Windows.Forms.Button
    Private WithEvents CtrlPanel As System.Windows.Forms.Panel
    Private WithEvents MainTabs As Custi.FlatTab
    Private WithEvents GlbPg As Caditor.TabP
    Private WithEvents StartPg As Caditor.TabP
    Private WithEvents StartPanel As System.Windows.Forms.GroupBox
    Private WithEvents StartRtf As System.Windows.Forms.CheckBox
    Private WithEvents ShowSplash As System.Windows.Forms.CheckBox
    Private WithEvents SSLbl As System.Windows.Forms.Label
    Private WithEvents SSBox As System.Windows.Forms.ComboBox
    Private WithEvents EditPg As Caditor.TabP
    Private WithEvents RtfSett As System.Windows.Forms.GroupBox
    Private WithEvents RtL As System.Windows.Forms.CheckBox
    Private WithEvents WWRBtn As System.Windows.Forms.CheckBox
    Private WithEvents DevPnl As System.Windows.Forms.GroupBox
    Private WithEvents LineDBox As System.Windows.Forms.CheckBox
    Private WithEvents WWDBtn As System.Windows.Forms.CheckBox
    Private WithEvents bBox As System.Windows.Forms.GroupBox
    Private WithEvents sTbars As System.Windows.Forms.CheckBox
    Private WithEvents sStatus As System.Windows.Forms.CheckBox
    Private WithEvents NotifyBox As System.Windows.Forms.CheckBox
    Private WithEvents MiscTab As Caditor.TabP
    Private WithEvents CompBox As System.Windows.Forms.GroupBox
    Private WithEvents dCompiler As System.Windows.Forms.CheckBox
    Private WithEvents DescLbl As System.Windows.Forms.Label
    Private WithEvents cBox As System.Windows.Forms.TextBox
    Private WithEvents CompLbl As System.Windows.Forms.Label
    Private WithEvents LNrtf As System.Windows.Forms.CheckBox
    Private WithEvents DasynTab As Caditor.TabP
    Private WithEvents HighBox As System.Windows.Forms.GroupBox
    Private WithEvents CadintBox As System.Windows.Forms.GroupBox
    Private WithEvents Intlbl As System.Windows.Forms.Label
    Private WithEvents StrLbl As System.Windows.Forms.Label
    Private WithEvents FuncLbl As System.Windows.Forms.Label
    Private WithEvents KeyLbl As System.Windows.Forms.Label
    Private WithEvents EnSyn As System.Windows.Forms.CheckBox
    Private WithEvents Num As System.Windows.Forms.ComboBox
    Private WithEvents Func As System.Windows.Forms.ComboBox
    Private WithEvents Key As System.Windows.Forms.ComboBox
    Private WithEvents Str As System.Windows.Forms.ComboBox
    Private WithEvents EnAut As System.Windows.Forms.CheckBox
    Private WithEvents Comm As System.Windows.Forms.ComboBox
    Private WithEvents CommLbl As System.Windows.Forms.Label
    Private WithEvents KeyBold As System.Windows.Forms.CheckBox
    Private WithEvents WarnTabs As System.Windows.Forms.CheckBox
    Private WithEvents bTheme As System.Windows.Forms.ComboBox
    Private WithEvents tLabel As System.Windows.Forms.Label
    Private WithEvents CompTabs As Custi.FlatTab
    Private WithEvents cT1 As Caditor.TabP
    Private WithEvents cT2 As Caditor.TabP
    Private WithEvents runBox As System.Windows.Forms.TextBox
    Private WithEvents oName As System.Windows.Forms.Label
    Private WithEvents usageb As System.Windows.Forms.CheckBox
    Private WithEvents PauseRec As System.Windows.Forms.CheckBox
    Private WithEvents Updates As System.Windows.Forms.CheckBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Settings))
        Me.Lang = New System.Windows.Forms.Label()
        Me.LangBox = New System.Windows.Forms.ComboBox()
        Me.OKbutton = New System.Windows.Forms.Button()
        Me.CancelBtn = New System.Windows.Forms.Button()
        Me.ApplyBtn = New System.Windows.Forms.Button()
        Me.CtrlPanel = New System.Windows.Forms.Panel()
        Me.MainTabs = New Custi.FlatTab()
        Me.GlbPg = New Caditor.TabP()
        Me.PauseRec = New System.Windows.Forms.CheckBox()
        Me.tLabel = New System.Windows.Forms.Label()
        Me.bTheme = New System.Windows.Forms.ComboBox()
        Me.bBox = New System.Windows.Forms.GroupBox()
        Me.sTbars = New System.Windows.Forms.CheckBox()
        Me.sStatus = New System.Windows.Forms.CheckBox()
        Me.StartPg = New Caditor.TabP()
        Me.StartPanel = New System.Windows.Forms.GroupBox()
        Me.Updates = New System.Windows.Forms.CheckBox()
        Me.usageb = New System.Windows.Forms.CheckBox()
        Me.StartRtf = New System.Windows.Forms.CheckBox()
        Me.ShowSplash = New System.Windows.Forms.CheckBox()
        Me.SSLbl = New System.Windows.Forms.Label()
        Me.SSBox = New System.Windows.Forms.ComboBox()
        Me.EditPg = New Caditor.TabP()
        Me.WarnTabs = New System.Windows.Forms.CheckBox()
        Me.NotifyBox = New System.Windows.Forms.CheckBox()
        Me.RtfSett = New System.Windows.Forms.GroupBox()
        Me.LNrtf = New System.Windows.Forms.CheckBox()
        Me.RtL = New System.Windows.Forms.CheckBox()
        Me.WWRBtn = New System.Windows.Forms.CheckBox()
        Me.DevPnl = New System.Windows.Forms.GroupBox()
        Me.LineDBox = New System.Windows.Forms.CheckBox()
        Me.WWDBtn = New System.Windows.Forms.CheckBox()
        Me.MiscTab = New Caditor.TabP()
        Me.CompBox = New System.Windows.Forms.GroupBox()
        Me.dCompiler = New System.Windows.Forms.CheckBox()
        Me.CompTabs = New Custi.FlatTab()
        Me.cT1 = New Caditor.TabP()
        Me.CompLbl = New System.Windows.Forms.Label()
        Me.cBox = New System.Windows.Forms.TextBox()
        Me.cT2 = New Caditor.TabP()
        Me.runBox = New System.Windows.Forms.TextBox()
        Me.oName = New System.Windows.Forms.Label()
        Me.DescLbl = New System.Windows.Forms.Label()
        Me.DasynTab = New Caditor.TabP()
        Me.CadintBox = New System.Windows.Forms.GroupBox()
        Me.EnAut = New System.Windows.Forms.CheckBox()
        Me.HighBox = New System.Windows.Forms.GroupBox()
        Me.KeyBold = New System.Windows.Forms.CheckBox()
        Me.Comm = New System.Windows.Forms.ComboBox()
        Me.CommLbl = New System.Windows.Forms.Label()
        Me.Num = New System.Windows.Forms.ComboBox()
        Me.Func = New System.Windows.Forms.ComboBox()
        Me.Key = New System.Windows.Forms.ComboBox()
        Me.Str = New System.Windows.Forms.ComboBox()
        Me.EnSyn = New System.Windows.Forms.CheckBox()
        Me.Intlbl = New System.Windows.Forms.Label()
        Me.StrLbl = New System.Windows.Forms.Label()
        Me.FuncLbl = New System.Windows.Forms.Label()
        Me.KeyLbl = New System.Windows.Forms.Label()
        Me.CtrlPanel.SuspendLayout()
        Me.MainTabs.SuspendLayout()
        Me.GlbPg.SuspendLayout()
        Me.bBox.SuspendLayout()
        Me.StartPg.SuspendLayout()
        Me.StartPanel.SuspendLayout()
        Me.EditPg.SuspendLayout()
        Me.RtfSett.SuspendLayout()
        Me.DevPnl.SuspendLayout()
        Me.MiscTab.SuspendLayout()
        Me.CompBox.SuspendLayout()
        Me.CompTabs.SuspendLayout()
        Me.cT1.SuspendLayout()
        Me.cT2.SuspendLayout()
        Me.DasynTab.SuspendLayout()
        Me.CadintBox.SuspendLayout()
        Me.HighBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'Lang
        '
        Me.Lang.AutoSize = True
        Me.Lang.Location = New System.Drawing.Point(29, 19)
        Me.Lang.Name = "Lang"
        Me.Lang.Size = New System.Drawing.Size(75, 14)
        Me.Lang.TabIndex = 0
        Me.Lang.Text = "Language:"
        '
        'LangBox
        '
        Me.LangBox.BackColor = System.Drawing.SystemColors.Window
        Me.LangBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LangBox.FormattingEnabled = True
        Me.LangBox.Items.AddRange(New Object() {"Default"})
        Me.LangBox.Location = New System.Drawing.Point(122, 16)
        Me.LangBox.Name = "LangBox"
        Me.LangBox.Size = New System.Drawing.Size(200, 22)
        Me.LangBox.TabIndex = 1
        '
        'OKbutton
        '
        Me.OKbutton.BackColor = System.Drawing.Color.GhostWhite
        Me.OKbutton.BackgroundImage = Global.Caditor.Properties.Resources.header
        Me.OKbutton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OKbutton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OKbutton.ForeColor = System.Drawing.Color.MidnightBlue
        Me.OKbutton.Location = New System.Drawing.Point(149, 14)
        Me.OKbutton.Name = "OKbutton"
        Me.OKbutton.Size = New System.Drawing.Size(75, 23)
        Me.OKbutton.TabIndex = 2
        Me.OKbutton.Text = "OK"
        Me.OKbutton.UseVisualStyleBackColor = False
        '
        'CancelBtn
        '
        Me.CancelBtn.BackColor = System.Drawing.Color.GhostWhite
        Me.CancelBtn.BackgroundImage = Global.Caditor.Properties.Resources.header
        Me.CancelBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelBtn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CancelBtn.ForeColor = System.Drawing.Color.MidnightBlue
        Me.CancelBtn.Location = New System.Drawing.Point(230, 14)
        Me.CancelBtn.Name = "CancelBtn"
        Me.CancelBtn.Size = New System.Drawing.Size(75, 23)
        Me.CancelBtn.TabIndex = 3
        Me.CancelBtn.Text = "Cancel"
        Me.CancelBtn.UseVisualStyleBackColor = False
        '
        'ApplyBtn
        '
        Me.ApplyBtn.BackColor = System.Drawing.Color.GhostWhite
        Me.ApplyBtn.BackgroundImage = Global.Caditor.Properties.Resources.header
        Me.ApplyBtn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ApplyBtn.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ApplyBtn.Location = New System.Drawing.Point(311, 14)
        Me.ApplyBtn.Name = "ApplyBtn"
        Me.ApplyBtn.Size = New System.Drawing.Size(75, 23)
        Me.ApplyBtn.TabIndex = 4
        Me.ApplyBtn.Text = "Apply"
        Me.ApplyBtn.UseVisualStyleBackColor = False
        '
        'CtrlPanel
        '
        Me.CtrlPanel.Controls.Add(Me.ApplyBtn)
        Me.CtrlPanel.Controls.Add(Me.CancelBtn)
        Me.CtrlPanel.Controls.Add(Me.OKbutton)
        Me.CtrlPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.CtrlPanel.Location = New System.Drawing.Point(0, 225)
        Me.CtrlPanel.Name = "CtrlPanel"
        Me.CtrlPanel.Size = New System.Drawing.Size(394, 49)
        Me.CtrlPanel.TabIndex = 5
        '
        'MainTabs
        '
        Me.MainTabs.Controls.Add(Me.GlbPg)
        Me.MainTabs.Controls.Add(Me.StartPg)
        Me.MainTabs.Controls.Add(Me.EditPg)
        Me.MainTabs.Controls.Add(Me.MiscTab)
        Me.MainTabs.Controls.Add(Me.DasynTab)
        Me.MainTabs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainTabs.Location = New System.Drawing.Point(0, 0)
        Me.MainTabs.Name = "MainTabs"
        Me.MainTabs.SelectedIndex = 0
        Me.MainTabs.Size = New System.Drawing.Size(394, 225)
        Me.MainTabs.TabIndex = 9
        Me.MainTabs.TBackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        '
        'GlbPg
        '
        Me.GlbPg.BackColor = System.Drawing.Color.White
        Me.GlbPg.Controls.Add(Me.PauseRec)
        Me.GlbPg.Controls.Add(Me.tLabel)
        Me.GlbPg.Controls.Add(Me.bTheme)
        Me.GlbPg.Controls.Add(Me.bBox)
        Me.GlbPg.Controls.Add(Me.Lang)
        Me.GlbPg.Controls.Add(Me.LangBox)
        Me.GlbPg.isrtf = False
        Me.GlbPg.Location = New System.Drawing.Point(4, 25)
        Me.GlbPg.Name = "GlbPg"
        Me.GlbPg.orig = Nothing
        Me.GlbPg.Padding = New System.Windows.Forms.Padding(3)
        Me.GlbPg.Path = Nothing
        Me.GlbPg.Size = New System.Drawing.Size(386, 196)
        Me.GlbPg.start = 0
        Me.GlbPg.TabIndex = 0
        Me.GlbPg.TBText = ""
        Me.GlbPg.Text = "Global"
        '
        'PauseRec
        '
        Me.PauseRec.AutoSize = True
        Me.PauseRec.Location = New System.Drawing.Point(41, 79)
        Me.PauseRec.Name = "PauseRec"
        Me.PauseRec.Size = New System.Drawing.Size(301, 18)
        Me.PauseRec.TabIndex = 12
        Me.PauseRec.Text = "Pause ""recent files""  (does not delete data)"
        Me.PauseRec.UseVisualStyleBackColor = True
        '
        'tLabel
        '
        Me.tLabel.AutoSize = True
        Me.tLabel.Location = New System.Drawing.Point(50, 52)
        Me.tLabel.Name = "tLabel"
        Me.tLabel.Size = New System.Drawing.Size(54, 14)
        Me.tLabel.TabIndex = 8
        Me.tLabel.Text = "Theme:"
        '
        'bTheme
        '
        Me.bTheme.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.bTheme.FormattingEnabled = True
        Me.bTheme.Items.AddRange(New Object() {"Default", "Windows 2K"})
        Me.bTheme.Location = New System.Drawing.Point(122, 49)
        Me.bTheme.Name = "bTheme"
        Me.bTheme.Size = New System.Drawing.Size(199, 22)
        Me.bTheme.Sorted = True
        Me.bTheme.TabIndex = 7
        '
        'bBox
        '
        Me.bBox.Controls.Add(Me.sTbars)
        Me.bBox.Controls.Add(Me.sStatus)
        Me.bBox.Location = New System.Drawing.Point(8, 103)
        Me.bBox.Name = "bBox"
        Me.bBox.Size = New System.Drawing.Size(370, 87)
        Me.bBox.TabIndex = 5
        Me.bBox.TabStop = False
        Me.bBox.Text = "Horizontal Bars"
        '
        'sTbars
        '
        Me.sTbars.AutoSize = True
        Me.sTbars.Checked = True
        Me.sTbars.CheckState = System.Windows.Forms.CheckState.Checked
        Me.sTbars.Location = New System.Drawing.Point(24, 29)
        Me.sTbars.Name = "sTbars"
        Me.sTbars.Size = New System.Drawing.Size(249, 18)
        Me.sTbars.TabIndex = 3
        Me.sTbars.Text = "Show Toolbars (Developer/RTF bar)"
        Me.sTbars.UseVisualStyleBackColor = True
        '
        'sStatus
        '
        Me.sStatus.AutoSize = True
        Me.sStatus.Checked = True
        Me.sStatus.CheckState = System.Windows.Forms.CheckState.Checked
        Me.sStatus.Location = New System.Drawing.Point(24, 53)
        Me.sStatus.Name = "sStatus"
        Me.sStatus.Size = New System.Drawing.Size(131, 18)
        Me.sStatus.TabIndex = 4
        Me.sStatus.Text = "Show Status Bar"
        Me.sStatus.UseVisualStyleBackColor = True
        '
        'StartPg
        '
        Me.StartPg.BackColor = System.Drawing.Color.White
        Me.StartPg.Controls.Add(Me.StartPanel)
        Me.StartPg.isrtf = False
        Me.StartPg.Location = New System.Drawing.Point(4, 25)
        Me.StartPg.Name = "StartPg"
        Me.StartPg.orig = Nothing
        Me.StartPg.Padding = New System.Windows.Forms.Padding(3)
        Me.StartPg.Path = Nothing
        Me.StartPg.Size = New System.Drawing.Size(192, 71)
        Me.StartPg.start = 0
        Me.StartPg.TabIndex = 1
        Me.StartPg.TBText = ""
        Me.StartPg.Text = "Startup"
        '
        'StartPanel
        '
        Me.StartPanel.Controls.Add(Me.Updates)
        Me.StartPanel.Controls.Add(Me.usageb)
        Me.StartPanel.Controls.Add(Me.StartRtf)
        Me.StartPanel.Controls.Add(Me.ShowSplash)
        Me.StartPanel.Controls.Add(Me.SSLbl)
        Me.StartPanel.Controls.Add(Me.SSBox)
        Me.StartPanel.Location = New System.Drawing.Point(8, 6)
        Me.StartPanel.Name = "StartPanel"
        Me.StartPanel.Size = New System.Drawing.Size(370, 184)
        Me.StartPanel.TabIndex = 8
        Me.StartPanel.TabStop = False
        Me.StartPanel.Text = "Startup"
        '
        'Updates
        '
        Me.Updates.AutoSize = True
        Me.Updates.Checked = True
        Me.Updates.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Updates.Location = New System.Drawing.Point(53, 139)
        Me.Updates.Name = "Updates"
        Me.Updates.Size = New System.Drawing.Size(295, 18)
        Me.Updates.TabIndex = 10
        Me.Updates.Text = "Check for updates each time Caditor is run"
        Me.Updates.UseVisualStyleBackColor = True
        '
        'usageb
        '
        Me.usageb.AutoSize = True
        Me.usageb.Checked = True
        Me.usageb.CheckState = System.Windows.Forms.CheckState.Checked
        Me.usageb.Location = New System.Drawing.Point(53, 67)
        Me.usageb.Name = "usageb"
        Me.usageb.Size = New System.Drawing.Size(282, 18)
        Me.usageb.TabIndex = 9
        Me.usageb.Text = "Send anonymous usage stats to Bridefen"
        Me.usageb.UseVisualStyleBackColor = True
        '
        'StartRtf
        '
        Me.StartRtf.AutoSize = True
        Me.StartRtf.Location = New System.Drawing.Point(53, 91)
        Me.StartRtf.Name = "StartRtf"
        Me.StartRtf.Size = New System.Drawing.Size(171, 18)
        Me.StartRtf.TabIndex = 8
        Me.StartRtf.Text = "Start in Rich Text mode"
        Me.StartRtf.UseVisualStyleBackColor = True
        '
        'ShowSplash
        '
        Me.ShowSplash.AutoSize = True
        Me.ShowSplash.Checked = True
        Me.ShowSplash.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ShowSplash.Location = New System.Drawing.Point(53, 115)
        Me.ShowSplash.Name = "ShowSplash"
        Me.ShowSplash.Size = New System.Drawing.Size(222, 18)
        Me.ShowSplash.TabIndex = 7
        Me.ShowSplash.Text = "Show splash screen on startup"
        Me.ShowSplash.UseVisualStyleBackColor = True
        '
        'SSLbl
        '
        Me.SSLbl.AutoSize = True
        Me.SSLbl.Location = New System.Drawing.Point(32, 31)
        Me.SSLbl.Name = "SSLbl"
        Me.SSLbl.Size = New System.Drawing.Size(97, 14)
        Me.SSLbl.TabIndex = 5
        Me.SSLbl.Text = "Startup State:"
        '
        'SSBox
        '
        Me.SSBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SSBox.FormattingEnabled = True
        Me.SSBox.Items.AddRange(New Object() {"Default", "Normal", "Maximized", "Minimized"})
        Me.SSBox.Location = New System.Drawing.Point(135, 28)
        Me.SSBox.Name = "SSBox"
        Me.SSBox.Size = New System.Drawing.Size(200, 22)
        Me.SSBox.TabIndex = 6
        '
        'EditPg
        '
        Me.EditPg.BackColor = System.Drawing.Color.White
        Me.EditPg.Controls.Add(Me.WarnTabs)
        Me.EditPg.Controls.Add(Me.NotifyBox)
        Me.EditPg.Controls.Add(Me.RtfSett)
        Me.EditPg.Controls.Add(Me.DevPnl)
        Me.EditPg.isrtf = False
        Me.EditPg.Location = New System.Drawing.Point(4, 25)
        Me.EditPg.Name = "EditPg"
        Me.EditPg.orig = Nothing
        Me.EditPg.Padding = New System.Windows.Forms.Padding(3)
        Me.EditPg.Path = Nothing
        Me.EditPg.Size = New System.Drawing.Size(192, 71)
        Me.EditPg.start = 0
        Me.EditPg.TabIndex = 2
        Me.EditPg.TBText = ""
        Me.EditPg.Text = "Editor"
        '
        'WarnTabs
        '
        Me.WarnTabs.AutoSize = True
        Me.WarnTabs.Location = New System.Drawing.Point(25, 125)
        Me.WarnTabs.Name = "WarnTabs"
        Me.WarnTabs.Size = New System.Drawing.Size(311, 18)
        Me.WarnTabs.TabIndex = 13
        Me.WarnTabs.Text = "Warn on close when more than 1 tab is open"
        Me.WarnTabs.UseVisualStyleBackColor = True
        '
        'NotifyBox
        '
        Me.NotifyBox.AutoSize = True
        Me.NotifyBox.Checked = True
        Me.NotifyBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.NotifyBox.Location = New System.Drawing.Point(25, 149)
        Me.NotifyBox.Name = "NotifyBox"
        Me.NotifyBox.Size = New System.Drawing.Size(346, 18)
        Me.NotifyBox.TabIndex = 12
        Me.NotifyBox.Text = "Notify when switching from RTF to Developer mode"
        Me.NotifyBox.UseVisualStyleBackColor = True
        '
        'RtfSett
        '
        Me.RtfSett.Controls.Add(Me.LNrtf)
        Me.RtfSett.Controls.Add(Me.RtL)
        Me.RtfSett.Controls.Add(Me.WWRBtn)
        Me.RtfSett.Location = New System.Drawing.Point(8, 57)
        Me.RtfSett.Name = "RtfSett"
        Me.RtfSett.Size = New System.Drawing.Size(370, 45)
        Me.RtfSett.TabIndex = 10
        Me.RtfSett.TabStop = False
        Me.RtfSett.Text = "Rich Text"
        '
        'LNrtf
        '
        Me.LNrtf.AutoSize = True
        Me.LNrtf.Checked = True
        Me.LNrtf.CheckState = System.Windows.Forms.CheckState.Checked
        Me.LNrtf.Location = New System.Drawing.Point(124, 21)
        Me.LNrtf.Name = "LNrtf"
        Me.LNrtf.Size = New System.Drawing.Size(96, 18)
        Me.LNrtf.TabIndex = 4
        Me.LNrtf.Text = "Line Numb."
        Me.LNrtf.UseVisualStyleBackColor = True
        '
        'RtL
        '
        Me.RtL.AutoSize = True
        Me.RtL.Location = New System.Drawing.Point(244, 21)
        Me.RtL.Name = "RtL"
        Me.RtL.Size = New System.Drawing.Size(103, 18)
        Me.RtL.TabIndex = 3
        Me.RtL.Text = "Right to Left"
        Me.RtL.UseVisualStyleBackColor = True
        '
        'WWRBtn
        '
        Me.WWRBtn.AutoSize = True
        Me.WWRBtn.Checked = True
        Me.WWRBtn.CheckState = System.Windows.Forms.CheckState.Checked
        Me.WWRBtn.Location = New System.Drawing.Point(17, 21)
        Me.WWRBtn.Name = "WWRBtn"
        Me.WWRBtn.Size = New System.Drawing.Size(98, 18)
        Me.WWRBtn.TabIndex = 1
        Me.WWRBtn.Text = "Word Wrap"
        Me.WWRBtn.UseVisualStyleBackColor = True
        '
        'DevPnl
        '
        Me.DevPnl.Controls.Add(Me.LineDBox)
        Me.DevPnl.Controls.Add(Me.WWDBtn)
        Me.DevPnl.Location = New System.Drawing.Point(8, 6)
        Me.DevPnl.Name = "DevPnl"
        Me.DevPnl.Size = New System.Drawing.Size(370, 45)
        Me.DevPnl.TabIndex = 9
        Me.DevPnl.TabStop = False
        Me.DevPnl.Text = "Developer"
        '
        'LineDBox
        '
        Me.LineDBox.AutoSize = True
        Me.LineDBox.Checked = True
        Me.LineDBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.LineDBox.Location = New System.Drawing.Point(124, 21)
        Me.LineDBox.Name = "LineDBox"
        Me.LineDBox.Size = New System.Drawing.Size(96, 18)
        Me.LineDBox.TabIndex = 2
        Me.LineDBox.Text = "Line Numb."
        Me.LineDBox.UseVisualStyleBackColor = True
        '
        'WWDBtn
        '
        Me.WWDBtn.AutoSize = True
        Me.WWDBtn.Location = New System.Drawing.Point(17, 21)
        Me.WWDBtn.Name = "WWDBtn"
        Me.WWDBtn.Size = New System.Drawing.Size(98, 18)
        Me.WWDBtn.TabIndex = 0
        Me.WWDBtn.Text = "Word Wrap"
        Me.WWDBtn.UseVisualStyleBackColor = True
        '
        'MiscTab
        '
        Me.MiscTab.BackColor = System.Drawing.Color.White
        Me.MiscTab.Controls.Add(Me.CompBox)
        Me.MiscTab.isrtf = False
        Me.MiscTab.Location = New System.Drawing.Point(4, 25)
        Me.MiscTab.Name = "MiscTab"
        Me.MiscTab.orig = Nothing
        Me.MiscTab.Padding = New System.Windows.Forms.Padding(3)
        Me.MiscTab.Path = Nothing
        Me.MiscTab.Size = New System.Drawing.Size(192, 71)
        Me.MiscTab.start = 0
        Me.MiscTab.TabIndex = 3
        Me.MiscTab.TBText = ""
        Me.MiscTab.Text = "Compiler"
        '
        'CompBox
        '
        Me.CompBox.Controls.Add(Me.dCompiler)
        Me.CompBox.Controls.Add(Me.CompTabs)
        Me.CompBox.Controls.Add(Me.DescLbl)
        Me.CompBox.Location = New System.Drawing.Point(6, 6)
        Me.CompBox.Name = "CompBox"
        Me.CompBox.Size = New System.Drawing.Size(370, 186)
        Me.CompBox.TabIndex = 0
        Me.CompBox.TabStop = False
        Me.CompBox.Text = "Compiler"
        '
        'dCompiler
        '
        Me.dCompiler.AutoSize = True
        Me.dCompiler.Location = New System.Drawing.Point(13, 142)
        Me.dCompiler.Name = "dCompiler"
        Me.dCompiler.Size = New System.Drawing.Size(131, 18)
        Me.dCompiler.TabIndex = 0
        Me.dCompiler.Text = "Disable Compiler"
        Me.dCompiler.UseVisualStyleBackColor = True
        '
        'CompTabs
        '
        Me.CompTabs.Controls.Add(Me.cT1)
        Me.CompTabs.Controls.Add(Me.cT2)
        Me.CompTabs.Dock = System.Windows.Forms.DockStyle.Top
        Me.CompTabs.Location = New System.Drawing.Point(3, 18)
        Me.CompTabs.Name = "CompTabs"
        Me.CompTabs.SelectedIndex = 0
        Me.CompTabs.Size = New System.Drawing.Size(364, 103)
        Me.CompTabs.TabIndex = 9
        Me.CompTabs.TBackColor = System.Drawing.Color.White
        '
        'cT1
        '
        Me.cT1.BackColor = System.Drawing.Color.White
        Me.cT1.Controls.Add(Me.CompLbl)
        Me.cT1.Controls.Add(Me.cBox)
        Me.cT1.isrtf = False
        Me.cT1.Location = New System.Drawing.Point(4, 25)
        Me.cT1.Name = "cT1"
        Me.cT1.orig = Nothing
        Me.cT1.Padding = New System.Windows.Forms.Padding(3)
        Me.cT1.Path = Nothing
        Me.cT1.Size = New System.Drawing.Size(356, 74)
        Me.cT1.start = 0
        Me.cT1.TabIndex = 0
        Me.cT1.TBText = ""
        Me.cT1.Text = "Build"
        '
        'CompLbl
        '
        Me.CompLbl.AutoSize = True
        Me.CompLbl.Location = New System.Drawing.Point(3, 3)
        Me.CompLbl.Name = "CompLbl"
        Me.CompLbl.Size = New System.Drawing.Size(93, 14)
        Me.CompLbl.TabIndex = 1
        Me.CompLbl.Text = "Build Events: "
        '
        'cBox
        '
        Me.cBox.Location = New System.Drawing.Point(6, 20)
        Me.cBox.Multiline = True
        Me.cBox.Name = "cBox"
        Me.cBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.cBox.Size = New System.Drawing.Size(344, 51)
        Me.cBox.TabIndex = 2
        Me.cBox.WordWrap = False
        '
        'cT2
        '
        Me.cT2.BackColor = System.Drawing.Color.White
        Me.cT2.Controls.Add(Me.runBox)
        Me.cT2.Controls.Add(Me.oName)
        Me.cT2.isrtf = False
        Me.cT2.Location = New System.Drawing.Point(4, 25)
        Me.cT2.Name = "cT2"
        Me.cT2.orig = Nothing
        Me.cT2.Padding = New System.Windows.Forms.Padding(3)
        Me.cT2.Path = Nothing
        Me.cT2.Size = New System.Drawing.Size(192, 71)
        Me.cT2.start = 0
        Me.cT2.TabIndex = 1
        Me.cT2.TBText = ""
        Me.cT2.Text = "Run"
        '
        'runBox
        '
        Me.runBox.Location = New System.Drawing.Point(6, 20)
        Me.runBox.Multiline = True
        Me.runBox.Name = "runBox"
        Me.runBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.runBox.Size = New System.Drawing.Size(338, 51)
        Me.runBox.TabIndex = 10
        Me.runBox.WordWrap = False
        '
        'oName
        '
        Me.oName.AutoSize = True
        Me.oName.Location = New System.Drawing.Point(3, 3)
        Me.oName.Name = "oName"
        Me.oName.Size = New System.Drawing.Size(83, 14)
        Me.oName.TabIndex = 9
        Me.oName.Text = "Run Events:"
        '
        'DescLbl
        '
        Me.DescLbl.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescLbl.Location = New System.Drawing.Point(150, 124)
        Me.DescLbl.Name = "DescLbl"
        Me.DescLbl.Size = New System.Drawing.Size(220, 59)
        Me.DescLbl.TabIndex = 3
        Me.DescLbl.Text = "[file] - file name and path" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[path] - path to the curr" & _
            "ent file" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[name] - filename alone" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[noex] - file" & _
            "name w/o extension"
        '
        'DasynTab
        '
        Me.DasynTab.BackColor = System.Drawing.Color.White
        Me.DasynTab.Controls.Add(Me.CadintBox)
        Me.DasynTab.Controls.Add(Me.HighBox)
        Me.DasynTab.isrtf = False
        Me.DasynTab.Location = New System.Drawing.Point(4, 25)
        Me.DasynTab.Name = "DasynTab"
        Me.DasynTab.orig = Nothing
        Me.DasynTab.Padding = New System.Windows.Forms.Padding(3)
        Me.DasynTab.Path = Nothing
        Me.DasynTab.Size = New System.Drawing.Size(192, 71)
        Me.DasynTab.start = 0
        Me.DasynTab.TabIndex = 4
        Me.DasynTab.TBText = ""
        Me.DasynTab.Text = "Dasyn"
        '
        'CadintBox
        '
        Me.CadintBox.Controls.Add(Me.EnAut)
        Me.CadintBox.Location = New System.Drawing.Point(8, 146)
        Me.CadintBox.Name = "CadintBox"
        Me.CadintBox.Size = New System.Drawing.Size(370, 44)
        Me.CadintBox.TabIndex = 1
        Me.CadintBox.TabStop = False
        Me.CadintBox.Text = "Autocomplete"
        '
        'EnAut
        '
        Me.EnAut.AutoSize = True
        Me.EnAut.Location = New System.Drawing.Point(86, 21)
        Me.EnAut.Name = "EnAut"
        Me.EnAut.Size = New System.Drawing.Size(204, 18)
        Me.EnAut.TabIndex = 0
        Me.EnAut.Text = "Enable Cadint Autocomplete"
        Me.EnAut.UseVisualStyleBackColor = True
        '
        'HighBox
        '
        Me.HighBox.Controls.Add(Me.KeyBold)
        Me.HighBox.Controls.Add(Me.Comm)
        Me.HighBox.Controls.Add(Me.CommLbl)
        Me.HighBox.Controls.Add(Me.Num)
        Me.HighBox.Controls.Add(Me.Func)
        Me.HighBox.Controls.Add(Me.Key)
        Me.HighBox.Controls.Add(Me.Str)
        Me.HighBox.Controls.Add(Me.EnSyn)
        Me.HighBox.Controls.Add(Me.Intlbl)
        Me.HighBox.Controls.Add(Me.StrLbl)
        Me.HighBox.Controls.Add(Me.FuncLbl)
        Me.HighBox.Controls.Add(Me.KeyLbl)
        Me.HighBox.Location = New System.Drawing.Point(8, 6)
        Me.HighBox.Name = "HighBox"
        Me.HighBox.Size = New System.Drawing.Size(370, 134)
        Me.HighBox.TabIndex = 0
        Me.HighBox.TabStop = False
        Me.HighBox.Text = "Syntax Highlighting"
        '
        'KeyBold
        '
        Me.KeyBold.AutoSize = True
        Me.KeyBold.Location = New System.Drawing.Point(211, 47)
        Me.KeyBold.Name = "KeyBold"
        Me.KeyBold.Size = New System.Drawing.Size(156, 18)
        Me.KeyBold.TabIndex = 14
        Me.KeyBold.Text = "Make Keywords Bold"
        Me.KeyBold.UseVisualStyleBackColor = True
        '
        'Comm
        '
        Me.Comm.DisplayMember = "Blue"
        Me.Comm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Comm.FormattingEnabled = True
        Me.Comm.Items.AddRange(New Object() {"Black", "Blue", "Green", "Orange", "Purple", "Red"})
        Me.Comm.Location = New System.Drawing.Point(86, 105)
        Me.Comm.Name = "Comm"
        Me.Comm.Size = New System.Drawing.Size(90, 22)
        Me.Comm.Sorted = True
        Me.Comm.TabIndex = 13
        Me.Comm.ValueMember = "Green"
        '
        'CommLbl
        '
        Me.CommLbl.AutoSize = True
        Me.CommLbl.Location = New System.Drawing.Point(1, 108)
        Me.CommLbl.Name = "CommLbl"
        Me.CommLbl.Size = New System.Drawing.Size(79, 14)
        Me.CommLbl.TabIndex = 12
        Me.CommLbl.Text = "Comments:"
        '
        'Num
        '
        Me.Num.DisplayMember = "Blue"
        Me.Num.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Num.FormattingEnabled = True
        Me.Num.Items.AddRange(New Object() {"Black", "Blue", "Green", "Orange", "Purple", "Red"})
        Me.Num.Location = New System.Drawing.Point(277, 105)
        Me.Num.Name = "Num"
        Me.Num.Size = New System.Drawing.Size(90, 22)
        Me.Num.Sorted = True
        Me.Num.TabIndex = 11
        Me.Num.ValueMember = "Green"
        '
        'Func
        '
        Me.Func.DisplayMember = "Blue"
        Me.Func.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Func.FormattingEnabled = True
        Me.Func.Items.AddRange(New Object() {"Black", "Blue", "Green", "Orange", "Purple", "Red"})
        Me.Func.Location = New System.Drawing.Point(86, 75)
        Me.Func.Name = "Func"
        Me.Func.Size = New System.Drawing.Size(90, 22)
        Me.Func.Sorted = True
        Me.Func.TabIndex = 10
        Me.Func.ValueMember = "Green"
        '
        'Key
        '
        Me.Key.DisplayMember = "Blue"
        Me.Key.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Key.FormattingEnabled = True
        Me.Key.Items.AddRange(New Object() {"Black", "Blue", "Green", "Orange", "Purple", "Red"})
        Me.Key.Location = New System.Drawing.Point(86, 45)
        Me.Key.Name = "Key"
        Me.Key.Size = New System.Drawing.Size(90, 22)
        Me.Key.Sorted = True
        Me.Key.TabIndex = 9
        Me.Key.ValueMember = "Green"
        '
        'Str
        '
        Me.Str.DisplayMember = "Blue"
        Me.Str.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Str.FormattingEnabled = True
        Me.Str.Items.AddRange(New Object() {"Black", "Blue", "Green", "Orange", "Purple", "Red"})
        Me.Str.Location = New System.Drawing.Point(277, 75)
        Me.Str.Name = "Str"
        Me.Str.Size = New System.Drawing.Size(90, 22)
        Me.Str.Sorted = True
        Me.Str.TabIndex = 8
        Me.Str.ValueMember = "Green"
        '
        'EnSyn
        '
        Me.EnSyn.AutoSize = True
        Me.EnSyn.Location = New System.Drawing.Point(90, 21)
        Me.EnSyn.Name = "EnSyn"
        Me.EnSyn.Size = New System.Drawing.Size(194, 18)
        Me.EnSyn.TabIndex = 5
        Me.EnSyn.Text = "Enable Syntax Highlighting"
        Me.EnSyn.UseVisualStyleBackColor = True
        '
        'Intlbl
        '
        Me.Intlbl.AutoSize = True
        Me.Intlbl.Location = New System.Drawing.Point(200, 108)
        Me.Intlbl.Name = "Intlbl"
        Me.Intlbl.Size = New System.Drawing.Size(71, 14)
        Me.Intlbl.TabIndex = 3
        Me.Intlbl.Text = "Numerals:"
        '
        'StrLbl
        '
        Me.StrLbl.AutoSize = True
        Me.StrLbl.Location = New System.Drawing.Point(215, 78)
        Me.StrLbl.Name = "StrLbl"
        Me.StrLbl.Size = New System.Drawing.Size(56, 14)
        Me.StrLbl.TabIndex = 2
        Me.StrLbl.Text = "Strings:"
        '
        'FuncLbl
        '
        Me.FuncLbl.AutoSize = True
        Me.FuncLbl.Location = New System.Drawing.Point(8, 78)
        Me.FuncLbl.Name = "FuncLbl"
        Me.FuncLbl.Size = New System.Drawing.Size(72, 14)
        Me.FuncLbl.TabIndex = 1
        Me.FuncLbl.Text = "Functions:"
        '
        'KeyLbl
        '
        Me.KeyLbl.AutoSize = True
        Me.KeyLbl.Location = New System.Drawing.Point(6, 48)
        Me.KeyLbl.Name = "KeyLbl"
        Me.KeyLbl.Size = New System.Drawing.Size(74, 14)
        Me.KeyLbl.TabIndex = 0
        Me.KeyLbl.Text = "Keywords:"
        '
        'Settings
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(394, 274)
        Me.Controls.Add(Me.MainTabs)
        Me.Controls.Add(Me.CtrlPanel)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Settings"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Settings"
        Me.CtrlPanel.ResumeLayout(False)
        Me.MainTabs.ResumeLayout(False)
        Me.GlbPg.ResumeLayout(False)
        Me.GlbPg.PerformLayout()
        Me.bBox.ResumeLayout(False)
        Me.bBox.PerformLayout()
        Me.StartPg.ResumeLayout(False)
        Me.StartPanel.ResumeLayout(False)
        Me.StartPanel.PerformLayout()
        Me.EditPg.ResumeLayout(False)
        Me.EditPg.PerformLayout()
        Me.RtfSett.ResumeLayout(False)
        Me.RtfSett.PerformLayout()
        Me.DevPnl.ResumeLayout(False)
        Me.DevPnl.PerformLayout()
        Me.MiscTab.ResumeLayout(False)
        Me.CompBox.ResumeLayout(False)
        Me.CompBox.PerformLayout()
        Me.CompTabs.ResumeLayout(False)
        Me.cT1.ResumeLayout(False)
        Me.cT1.PerformLayout()
        Me.cT2.ResumeLayout(False)
        Me.cT2.PerformLayout()
        Me.DasynTab.ResumeLayout(False)
        Me.CadintBox.ResumeLayout(False)
        Me.CadintBox.PerformLayout()
        Me.HighBox.ResumeLayout(False)
        Me.HighBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
