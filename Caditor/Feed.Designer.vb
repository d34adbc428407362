<System.ComponentModel.DesignerCategory("form")>
Partial Public Class Feed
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

    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Feed))
        Me.MainPan = New System.Windows.Forms.Panel
        Me.CanclBtn = New System.Windows.Forms.Button
        Me.SubmitBtn = New System.Windows.Forms.Button
        Me.DescBox = New System.Windows.Forms.TextBox
        Me.DescLbl = New System.Windows.Forms.Label
        Me.MainPan.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainPan
        '
        Me.MainPan.Controls.Add(Me.CanclBtn)
        Me.MainPan.Controls.Add(Me.SubmitBtn)
        Me.MainPan.Controls.Add(Me.DescBox)
        Me.MainPan.Controls.Add(Me.DescLbl)
        Me.MainPan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainPan.Location = New System.Drawing.Point(0, 0)
        Me.MainPan.Margin = New System.Windows.Forms.Padding(4)
        Me.MainPan.Name = "MainPan"
        Me.MainPan.Size = New System.Drawing.Size(390, 192)
        Me.MainPan.TabIndex = 0
        '
        'CanclBtn
        '
        Me.CanclBtn.BackColor = System.Drawing.Color.Lavender
        Me.CanclBtn.BackgroundImage = Global.Caditor.Properties.Resources.header
        Me.CanclBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CanclBtn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CanclBtn.Location = New System.Drawing.Point(276, 157)
        Me.CanclBtn.Name = "CanclBtn"
        Me.CanclBtn.Size = New System.Drawing.Size(88, 23)
        Me.CanclBtn.TabIndex = 6
        Me.CanclBtn.Text = "Cancel"
        Me.CanclBtn.UseVisualStyleBackColor = False
        '
        'SubmitBtn
        '
        Me.SubmitBtn.BackColor = System.Drawing.Color.Lavender
        Me.SubmitBtn.BackgroundImage = Global.Caditor.Properties.Resources.header
        Me.SubmitBtn.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.SubmitBtn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SubmitBtn.Location = New System.Drawing.Point(182, 157)
        Me.SubmitBtn.Name = "SubmitBtn"
        Me.SubmitBtn.Size = New System.Drawing.Size(88, 23)
        Me.SubmitBtn.TabIndex = 5
        Me.SubmitBtn.Text = "Send"
        Me.SubmitBtn.UseVisualStyleBackColor = False
        '
        'DescBox
        '
        Me.DescBox.HideSelection = False
        Me.DescBox.Location = New System.Drawing.Point(24, 39)
        Me.DescBox.Multiline = True
        Me.DescBox.Name = "DescBox"
        Me.DescBox.Size = New System.Drawing.Size(340, 105)
        Me.DescBox.TabIndex = 3
        '
        'DescLbl
        '
        Me.DescLbl.AutoSize = True
        Me.DescLbl.Location = New System.Drawing.Point(21, 9)
        Me.DescLbl.Name = "DescLbl"
        Me.DescLbl.Size = New System.Drawing.Size(190, 16)
        Me.DescLbl.TabIndex = 2
        Me.DescLbl.Text = "Message (10+ Characters):"
        '
        'Feed
        '
        Me.AcceptButton = Me.SubmitBtn
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(390, 192)
        Me.Controls.Add(Me.MainPan)
        Me.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Feed"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Submit Feedback"
        Me.MainPan.ResumeLayout(False)
        Me.MainPan.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private components As System.ComponentModel.IContainer
#End Region
    Private WithEvents MainPan As System.Windows.Forms.Panel
    Private WithEvents DescLbl As System.Windows.Forms.Label
    Private WithEvents DescBox As System.Windows.Forms.TextBox
    Private WithEvents SubmitBtn As System.Windows.Forms.Button
    Private WithEvents CanclBtn As System.Windows.Forms.Button
End Class
