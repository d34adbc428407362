<Global.System.ComponentModel.DesignerCategory("form")> _
Partial Class SReplace
    Inherits Dena.Snow
    
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SReplace))
        Me.Span = New System.Windows.Forms.Panel
        Me.usewild = New System.Windows.Forms.CheckBox
        Me.useregex = New System.Windows.Forms.CheckBox
        Me.CaseSen = New System.Windows.Forms.CheckBox
        Me.MatchWhole = New System.Windows.Forms.CheckBox
        Me.repbtn = New System.Windows.Forms.Button
        Me.repallbtn = New System.Windows.Forms.Button
        Me.replbl = New System.Windows.Forms.Label
        Me.findlbl = New System.Windows.Forms.Label
        Me.repbox = New System.Windows.Forms.TextBox
        Me.findbox = New System.Windows.Forms.TextBox
        Me.Span.SuspendLayout()
        Me.SuspendLayout()
        '
        'Span
        '
        Me.Span.Controls.Add(Me.usewild)
        Me.Span.Controls.Add(Me.useregex)
        Me.Span.Controls.Add(Me.CaseSen)
        Me.Span.Controls.Add(Me.MatchWhole)
        Me.Span.Controls.Add(Me.repbtn)
        Me.Span.Controls.Add(Me.repallbtn)
        Me.Span.Controls.Add(Me.replbl)
        Me.Span.Controls.Add(Me.findlbl)
        Me.Span.Controls.Add(Me.repbox)
        Me.Span.Controls.Add(Me.findbox)
        Me.Span.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Span.Location = New System.Drawing.Point(0, 0)
        Me.Span.Margin = New System.Windows.Forms.Padding(4)
        Me.Span.Name = "Span"
        Me.Span.Size = New System.Drawing.Size(390, 271)
        Me.Span.TabIndex = 0
        '
        'usewild
        '
        Me.usewild.AutoSize = True
        Me.usewild.Location = New System.Drawing.Point(218, 201)
        Me.usewild.Name = "usewild"
        Me.usewild.Size = New System.Drawing.Size(119, 20)
        Me.usewild.TabIndex = 10
        Me.usewild.Text = "Use Wildcards"
        Me.usewild.UseVisualStyleBackColor = True
        '
        'useregex
        '
        Me.useregex.AutoSize = True
        Me.useregex.Location = New System.Drawing.Point(56, 201)
        Me.useregex.Name = "useregex"
        Me.useregex.Size = New System.Drawing.Size(95, 20)
        Me.useregex.TabIndex = 9
        Me.useregex.Text = "Use Regex"
        Me.useregex.UseVisualStyleBackColor = True
        '
        'CaseSen
        '
        Me.CaseSen.AutoSize = True
        Me.CaseSen.Location = New System.Drawing.Point(218, 175)
        Me.CaseSen.Name = "CaseSen"
        Me.CaseSen.Size = New System.Drawing.Size(124, 20)
        Me.CaseSen.TabIndex = 8
        Me.CaseSen.Text = "Case Sensitive"
        Me.CaseSen.UseVisualStyleBackColor = True
        '
        'MatchWhole
        '
        Me.MatchWhole.AutoSize = True
        Me.MatchWhole.Location = New System.Drawing.Point(56, 175)
        Me.MatchWhole.Name = "MatchWhole"
        Me.MatchWhole.Size = New System.Drawing.Size(106, 20)
        Me.MatchWhole.TabIndex = 7
        Me.MatchWhole.Text = "Whole Word"
        Me.MatchWhole.UseVisualStyleBackColor = True
        '
        'repbtn
        '
        Me.repbtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.repbtn.BackgroundImage = Global.Caditor.Properties.Resources.header
        Me.repbtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.repbtn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.repbtn.ForeColor = System.Drawing.Color.Navy
        Me.repbtn.Location = New System.Drawing.Point(164, 235)
        Me.repbtn.Name = "repbtn"
        Me.repbtn.Size = New System.Drawing.Size(103, 24)
        Me.repbtn.TabIndex = 6
        Me.repbtn.Text = "Replace"
        Me.repbtn.UseVisualStyleBackColor = False
        '
        'repallbtn
        '
        Me.repallbtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.repallbtn.BackgroundImage = Global.Caditor.Properties.Resources.header
        Me.repallbtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.repallbtn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.repallbtn.ForeColor = System.Drawing.Color.Navy
        Me.repallbtn.Location = New System.Drawing.Point(273, 235)
        Me.repallbtn.Name = "repallbtn"
        Me.repallbtn.Size = New System.Drawing.Size(103, 24)
        Me.repallbtn.TabIndex = 5
        Me.repallbtn.Text = "Replace All"
        Me.repallbtn.UseVisualStyleBackColor = False
        '
        'replbl
        '
        Me.replbl.AutoSize = True
        Me.replbl.Location = New System.Drawing.Point(12, 93)
        Me.replbl.Name = "replbl"
        Me.replbl.Size = New System.Drawing.Size(98, 16)
        Me.replbl.TabIndex = 3
        Me.replbl.Text = "Replace with:"
        '
        'findlbl
        '
        Me.findlbl.AutoSize = True
        Me.findlbl.Location = New System.Drawing.Point(27, 12)
        Me.findlbl.Name = "findlbl"
        Me.findlbl.Size = New System.Drawing.Size(83, 16)
        Me.findlbl.TabIndex = 2
        Me.findlbl.Text = "Search for:"
        '
        'repbox
        '
        Me.repbox.AcceptsTab = True
        Me.repbox.Location = New System.Drawing.Point(116, 90)
        Me.repbox.Multiline = True
        Me.repbox.Name = "repbox"
        Me.repbox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.repbox.Size = New System.Drawing.Size(250, 75)
        Me.repbox.TabIndex = 1
        Me.repbox.WordWrap = False
        '
        'findbox
        '
        Me.findbox.AcceptsTab = True
        Me.findbox.Location = New System.Drawing.Point(116, 9)
        Me.findbox.Multiline = True
        Me.findbox.Name = "findbox"
        Me.findbox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.findbox.Size = New System.Drawing.Size(250, 75)
        Me.findbox.TabIndex = 0
        Me.findbox.WordWrap = False
        '
        'SReplace
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(390, 271)
        Me.Controls.Add(Me.Span)
        Me.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SReplace"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SReplace"
        Me.Span.ResumeLayout(False)
        Me.Span.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents Span As System.Windows.Forms.Panel
    Private WithEvents replbl As System.Windows.Forms.Label
    Private WithEvents findlbl As System.Windows.Forms.Label
    Private WithEvents repallbtn As System.Windows.Forms.Button
    Private WithEvents repbox As System.Windows.Forms.TextBox
    Private WithEvents findbox As System.Windows.Forms.TextBox
    Private WithEvents repbtn As System.Windows.Forms.Button
    Private WithEvents usewild As System.Windows.Forms.CheckBox
    Private WithEvents useregex As System.Windows.Forms.CheckBox
    Private WithEvents CaseSen As System.Windows.Forms.CheckBox
    Private WithEvents MatchWhole As System.Windows.Forms.CheckBox
End Class
