Partial Class Splash
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Private WithEvents Tick As System.Windows.Forms.Timer
    Private rnum As Label
    Private rnum2 As Label
    Private logo As PictureBox
    Private copy As Label

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso (Not components Is Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Splash))
        Me.Tick = New System.Windows.Forms.Timer(Me.components)
        Me.rnum = New System.Windows.Forms.Label
        Me.rnum2 = New System.Windows.Forms.Label
        Me.logo = New System.Windows.Forms.PictureBox
        Me.copy = New System.Windows.Forms.Label
        CType(Me.logo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Tick
        '
        Me.Tick.Interval = 10
        '
        'rnum
        '
        Me.rnum.AutoSize = True
        Me.rnum.BackColor = System.Drawing.Color.Transparent
        Me.rnum.Font = New System.Drawing.Font("Book Antiqua", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rnum.ForeColor = System.Drawing.Color.RoyalBlue
        Me.rnum.Location = New System.Drawing.Point(48, 94)
        Me.rnum.Name = "rnum"
        Me.rnum.Size = New System.Drawing.Size(66, 79)
        Me.rnum.TabIndex = 5
        Me.rnum.Text = "3"
        '
        'rnum2
        '
        Me.rnum2.AutoSize = True
        Me.rnum2.BackColor = System.Drawing.Color.Transparent
        Me.rnum2.Font = New System.Drawing.Font("Book Antiqua", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rnum2.ForeColor = System.Drawing.Color.RoyalBlue
        Me.rnum2.Location = New System.Drawing.Point(290, 94)
        Me.rnum2.Name = "rnum2"
        Me.rnum2.Size = New System.Drawing.Size(66, 79)
        Me.rnum2.TabIndex = 6
        Me.rnum2.Text = "2"
        '
        'logo
        '
        Me.logo.BackColor = System.Drawing.Color.Transparent
        Me.logo.Image = CType(resources.GetObject("logo.Image"), System.Drawing.Image)
        Me.logo.Location = New System.Drawing.Point(177, 113)
        Me.logo.Name = "logo"
        Me.logo.Size = New System.Drawing.Size(48, 48)
        Me.logo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.logo.TabIndex = 3
        Me.logo.TabStop = False
        '
        'copy
        '
        Me.copy.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.copy.BackColor = System.Drawing.Color.Transparent
        Me.copy.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.copy.ForeColor = System.Drawing.Color.White
        Me.copy.Location = New System.Drawing.Point(59, 173)
        Me.copy.Name = "copy"
        Me.copy.Size = New System.Drawing.Size(276, 18)
        Me.copy.TabIndex = 7
        Me.copy.Text = "Copyright © Bridefen 2008-09"
        Me.copy.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Splash
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = Global.Caditor.Properties.Resources.splash
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ClientSize = New System.Drawing.Size(400, 200)
        Me.Controls.Add(Me.copy)
        Me.Controls.Add(Me.logo)
        Me.Controls.Add(Me.rnum2)
        Me.Controls.Add(Me.rnum)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Splash"
        Me.Opacity = 0
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "    "
        Me.TransparencyKey = System.Drawing.Color.Black
        CType(Me.logo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
