<System.ComponentModel.DesignerCategory("form")>
Partial Public Class About
    Inherits Dena.Snow

#Region " Windows Forms Designer generated code "
    Private components As System.ComponentModel.IContainer

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(About))
        Me.OKbutton = New System.Windows.Forms.Button
        Me.AbtPanel = New System.Windows.Forms.Panel
        Me.copy = New System.Windows.Forms.Label
        Me.VName = New System.Windows.Forms.Label
        Me.AbtPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'OKbutton
        '
        Me.OKbutton.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.OKbutton.BackColor = System.Drawing.Color.GhostWhite
        Me.OKbutton.BackgroundImage = Global.Caditor.Properties.Resources.rtfbar
        Me.OKbutton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OKbutton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OKbutton.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OKbutton.ForeColor = System.Drawing.Color.MidnightBlue
        Me.OKbutton.Location = New System.Drawing.Point(72, 119)
        Me.OKbutton.Name = "OKbutton"
        Me.OKbutton.Size = New System.Drawing.Size(215, 23)
        Me.OKbutton.TabIndex = 5
        Me.OKbutton.Text = "OK"
        Me.OKbutton.UseVisualStyleBackColor = False
        '
        'AbtPanel
        '
        Me.AbtPanel.BackgroundImage = Global.Caditor.Properties.Resources.splash
        Me.AbtPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.AbtPanel.Controls.Add(Me.copy)
        Me.AbtPanel.Controls.Add(Me.OKbutton)
        Me.AbtPanel.Controls.Add(Me.VName)
        Me.AbtPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AbtPanel.Location = New System.Drawing.Point(0, 0)
        Me.AbtPanel.Name = "AbtPanel"
        Me.AbtPanel.Size = New System.Drawing.Size(360, 180)
        Me.AbtPanel.TabIndex = 6
        '
        'copy
        '
        Me.copy.BackColor = System.Drawing.Color.Transparent
        Me.copy.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.copy.ForeColor = System.Drawing.Color.White
        Me.copy.Location = New System.Drawing.Point(15, 148)
        Me.copy.Name = "copy"
        Me.copy.Size = New System.Drawing.Size(333, 23)
        Me.copy.TabIndex = 8
        Me.copy.Text = "Copyrighted © Lorem Studio 2008-09"
        Me.copy.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'VName
        '
        Me.VName.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.VName.BackColor = System.Drawing.Color.Transparent
        Me.VName.Font = New System.Drawing.Font("Georgia", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VName.ForeColor = System.Drawing.Color.Navy
        Me.VName.Location = New System.Drawing.Point(12, 9)
        Me.VName.Name = "VName"
        Me.VName.Size = New System.Drawing.Size(336, 21)
        Me.VName.TabIndex = 7
        Me.VName.Text = "Rising Sun Release"
        Me.VName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'About
        '
        Me.AcceptButton = Me.OKbutton
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(360, 180)
        Me.Controls.Add(Me.AbtPanel)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "About"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "About Caditor"
        Me.AbtPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region
    Private WithEvents OKbutton As System.Windows.Forms.Button
    Private WithEvents AbtPanel As System.Windows.Forms.Panel
    Private WithEvents VName As System.Windows.Forms.Label
    Private WithEvents copy As System.Windows.Forms.Label

End Class
