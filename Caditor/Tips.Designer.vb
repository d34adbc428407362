<System.ComponentModel.DesignerCategory("form")>
Partial Public Class Tips
    Inherits Dena.Snow
    Private WithEvents timer As System.Windows.Forms.Timer
    Private components As System.ComponentModel.IContainer
    Private WithEvents AbtPanel As Panel
    Private WithEvents tipbox As TextBox
    Private WithEvents okbtn As Button
    Private WithEvents showstart As System.Windows.Forms.CheckBox

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Tips))
        Me.AbtPanel = New System.Windows.Forms.Panel
        Me.okbtn = New System.Windows.Forms.Button
        Me.showstart = New System.Windows.Forms.CheckBox
        Me.tipbox = New System.Windows.Forms.TextBox
        Me.timer = New System.Windows.Forms.Timer(Me.components)
        Me.AbtPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'AbtPanel
        '
        Me.AbtPanel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.AbtPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.AbtPanel.Controls.Add(Me.okbtn)
        Me.AbtPanel.Controls.Add(Me.showstart)
        Me.AbtPanel.Controls.Add(Me.tipbox)
        Me.AbtPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AbtPanel.Location = New System.Drawing.Point(0, 0)
        Me.AbtPanel.Name = "AbtPanel"
        Me.AbtPanel.Size = New System.Drawing.Size(307, 153)
        Me.AbtPanel.TabIndex = 6
        '
        'okbtn
        '
        Me.okbtn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.okbtn.BackgroundImage = Global.Caditor.Properties.Resources.rtfbar
        Me.okbtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.okbtn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.okbtn.Location = New System.Drawing.Point(163, 121)
        Me.okbtn.Name = "okbtn"
        Me.okbtn.Size = New System.Drawing.Size(132, 25)
        Me.okbtn.TabIndex = 2
        Me.okbtn.Text = "OK"
        Me.okbtn.UseVisualStyleBackColor = True
        '
        'showstart
        '
        Me.showstart.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.showstart.AutoSize = True
        Me.showstart.Location = New System.Drawing.Point(12, 125)
        Me.showstart.Name = "showstart"
        Me.showstart.Size = New System.Drawing.Size(129, 18)
        Me.showstart.TabIndex = 1
        Me.showstart.Text = "Show at Startup"
        Me.showstart.UseVisualStyleBackColor = True
        '
        'tipbox
        '
        Me.tipbox.BackColor = System.Drawing.Color.White
        Me.tipbox.Dock = System.Windows.Forms.DockStyle.Top
        Me.tipbox.Location = New System.Drawing.Point(0, 0)
        Me.tipbox.Multiline = True
        Me.tipbox.Name = "tipbox"
        Me.tipbox.ReadOnly = True
        Me.tipbox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tipbox.Size = New System.Drawing.Size(307, 112)
        Me.tipbox.TabIndex = 0
        '
        'timer
        '
        Me.timer.Enabled = True
        Me.timer.Interval = 1000
        '
        'Tips
        '
        Me.AcceptButton = Me.okbtn
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(307, 153)
        Me.Controls.Add(Me.AbtPanel)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Tips"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tips"
        Me.AbtPanel.ResumeLayout(False)
        Me.AbtPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
