<System.ComponentModel.DesignerCategory("form")>
Partial Public Class FTP
    Inherits Dena.Snow

#Region " Windows Forms Designer generated code "

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FTP))
        Me.ftpLbl = New System.Windows.Forms.Label
        Me.FTPbox = New System.Windows.Forms.TextBox
        Me.UserN = New System.Windows.Forms.Label
        Me.PassW = New System.Windows.Forms.Label
        Me.UserBox = New System.Windows.Forms.TextBox
        Me.PassBox = New System.Windows.Forms.TextBox
        Me.OKbutton = New System.Windows.Forms.Button
        Me.CancelBtn = New System.Windows.Forms.Button
        Me.FTPpanel = New System.Windows.Forms.Panel
        Me.CredCheck = New System.Windows.Forms.CheckBox
        Me.FTPpanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'ftpLbl
        '
        Me.ftpLbl.AutoSize = True
        Me.ftpLbl.Location = New System.Drawing.Point(42, 15)
        Me.ftpLbl.Name = "ftpLbl"
        Me.ftpLbl.Size = New System.Drawing.Size(45, 16)
        Me.ftpLbl.TabIndex = 0
        Me.ftpLbl.Text = "ftp://"
        '
        'FTPbox
        '
        Me.FTPbox.Location = New System.Drawing.Point(93, 12)
        Me.FTPbox.Name = "FTPbox"
        Me.FTPbox.Size = New System.Drawing.Size(189, 23)
        Me.FTPbox.TabIndex = 1
        '
        'UserN
        '
        Me.UserN.AutoSize = True
        Me.UserN.Location = New System.Drawing.Point(14, 51)
        Me.UserN.Name = "UserN"
        Me.UserN.Size = New System.Drawing.Size(73, 16)
        Me.UserN.TabIndex = 2
        Me.UserN.Text = "FTP User:"
        '
        'PassW
        '
        Me.PassW.AutoSize = True
        Me.PassW.Location = New System.Drawing.Point(13, 77)
        Me.PassW.Name = "PassW"
        Me.PassW.Size = New System.Drawing.Size(74, 16)
        Me.PassW.TabIndex = 3
        Me.PassW.Text = "FTP Pass:"
        '
        'UserBox
        '
        Me.UserBox.Location = New System.Drawing.Point(92, 48)
        Me.UserBox.Name = "UserBox"
        Me.UserBox.Size = New System.Drawing.Size(189, 23)
        Me.UserBox.TabIndex = 4
        '
        'PassBox
        '
        Me.PassBox.Location = New System.Drawing.Point(92, 74)
        Me.PassBox.Name = "PassBox"
        Me.PassBox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.PassBox.Size = New System.Drawing.Size(189, 23)
        Me.PassBox.TabIndex = 5
        '
        'OKbutton
        '
        Me.OKbutton.BackColor = System.Drawing.Color.Lavender
        Me.OKbutton.BackgroundImage = Global.Caditor.Properties.Resources.rtfbar
        Me.OKbutton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OKbutton.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.OKbutton.ForeColor = System.Drawing.Color.MidnightBlue
        Me.OKbutton.Location = New System.Drawing.Point(67, 140)
        Me.OKbutton.Name = "OKbutton"
        Me.OKbutton.Size = New System.Drawing.Size(104, 23)
        Me.OKbutton.TabIndex = 6
        Me.OKbutton.Text = "OK"
        Me.OKbutton.UseVisualStyleBackColor = False
        '
        'CancelBtn
        '
        Me.CancelBtn.BackColor = System.Drawing.Color.Lavender
        Me.CancelBtn.BackgroundImage = Global.Caditor.Properties.Resources.rtfbar
        Me.CancelBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelBtn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CancelBtn.ForeColor = System.Drawing.Color.Navy
        Me.CancelBtn.Location = New System.Drawing.Point(177, 140)
        Me.CancelBtn.Name = "CancelBtn"
        Me.CancelBtn.Size = New System.Drawing.Size(104, 23)
        Me.CancelBtn.TabIndex = 7
        Me.CancelBtn.Text = "Cancel"
        Me.CancelBtn.UseVisualStyleBackColor = False
        '
        'FTPpanel
        '
        Me.FTPpanel.Controls.Add(Me.CredCheck)
        Me.FTPpanel.Controls.Add(Me.OKbutton)
        Me.FTPpanel.Controls.Add(Me.CancelBtn)
        Me.FTPpanel.Controls.Add(Me.ftpLbl)
        Me.FTPpanel.Controls.Add(Me.FTPbox)
        Me.FTPpanel.Controls.Add(Me.PassBox)
        Me.FTPpanel.Controls.Add(Me.UserN)
        Me.FTPpanel.Controls.Add(Me.UserBox)
        Me.FTPpanel.Controls.Add(Me.PassW)
        Me.FTPpanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FTPpanel.Location = New System.Drawing.Point(0, 0)
        Me.FTPpanel.Name = "FTPpanel"
        Me.FTPpanel.Size = New System.Drawing.Size(290, 171)
        Me.FTPpanel.TabIndex = 8
        '
        'CredCheck
        '
        Me.CredCheck.AutoSize = True
        Me.CredCheck.Location = New System.Drawing.Point(67, 103)
        Me.CredCheck.Name = "CredCheck"
        Me.CredCheck.Size = New System.Drawing.Size(172, 20)
        Me.CredCheck.TabIndex = 8
        Me.CredCheck.Text = "Remember Credentials"
        Me.CredCheck.UseVisualStyleBackColor = True
        '
        'FTP
        '
        Me.AcceptButton = Me.OKbutton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(290, 171)
        Me.Controls.Add(Me.FTPpanel)
        Me.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FTP"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Caditor FTP"
        Me.FTPpanel.ResumeLayout(False)
        Me.FTPpanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region
    Private WithEvents ftpLbl As System.Windows.Forms.Label
    Private WithEvents FTPbox As System.Windows.Forms.TextBox
    Private WithEvents UserN As System.Windows.Forms.Label
    Private WithEvents PassW As System.Windows.Forms.Label
    Private WithEvents UserBox As System.Windows.Forms.TextBox
    Private WithEvents PassBox As System.Windows.Forms.TextBox
    Private WithEvents OKbutton As System.Windows.Forms.Button
    Private WithEvents CancelBtn As System.Windows.Forms.Button
    Private WithEvents FTPpanel As System.Windows.Forms.Panel
    Private WithEvents CredCheck As System.Windows.Forms.CheckBox
End Class
