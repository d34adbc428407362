<Global.System.ComponentModel.DesignerCategory("form")> _
Partial Class GetDa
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GetDa))
        Me.Description = New System.Windows.Forms.Label
        Me.SynList = New System.Windows.Forms.ListBox
        Me.NoSyntax = New System.Windows.Forms.CheckBox
        Me.OKButton = New System.Windows.Forms.Button
        Me.CancelBtn = New System.Windows.Forms.Button
        Me.SynPanel = New System.Windows.Forms.Panel
        Me.SynPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'Description
        '
        Me.Description.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Description.Location = New System.Drawing.Point(12, 9)
        Me.Description.Name = "Description"
        Me.Description.Size = New System.Drawing.Size(384, 17)
        Me.Description.TabIndex = 1
        Me.Description.Text = "Select a Dasyn sheet from the list below"
        Me.Description.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'SynList
        '
        Me.SynList.Enabled = False
        Me.SynList.FormattingEnabled = True
        Me.SynList.ItemHeight = 14
        Me.SynList.Location = New System.Drawing.Point(15, 53)
        Me.SynList.Name = "SynList"
        Me.SynList.Size = New System.Drawing.Size(367, 116)
        Me.SynList.TabIndex = 2
        '
        'NoSyntax
        '
        Me.NoSyntax.AutoSize = True
        Me.NoSyntax.Checked = True
        Me.NoSyntax.CheckState = System.Windows.Forms.CheckState.Checked
        Me.NoSyntax.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoSyntax.Location = New System.Drawing.Point(137, 29)
        Me.NoSyntax.Name = "NoSyntax"
        Me.NoSyntax.Size = New System.Drawing.Size(115, 18)
        Me.NoSyntax.TabIndex = 3
        Me.NoSyntax.Text = "Disable Dasyn"
        Me.NoSyntax.UseVisualStyleBackColor = True
        '
        'OKButton
        '
        Me.OKButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OKButton.BackgroundImage = Global.Caditor.Properties.Resources.header
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OKButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OKButton.Location = New System.Drawing.Point(196, 186)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(90, 26)
        Me.OKButton.TabIndex = 4
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'CancelBtn
        '
        Me.CancelBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelBtn.BackgroundImage = Global.Caditor.Properties.Resources.header
        Me.CancelBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelBtn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CancelBtn.Location = New System.Drawing.Point(292, 186)
        Me.CancelBtn.Name = "CancelBtn"
        Me.CancelBtn.Size = New System.Drawing.Size(90, 26)
        Me.CancelBtn.TabIndex = 5
        Me.CancelBtn.Text = "Cancel"
        Me.CancelBtn.UseVisualStyleBackColor = True
        '
        'SynPanel
        '
        Me.SynPanel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SynPanel.Controls.Add(Me.Description)
        Me.SynPanel.Controls.Add(Me.CancelBtn)
        Me.SynPanel.Controls.Add(Me.SynList)
        Me.SynPanel.Controls.Add(Me.OKButton)
        Me.SynPanel.Controls.Add(Me.NoSyntax)
        Me.SynPanel.Location = New System.Drawing.Point(0, 0)
        Me.SynPanel.Name = "SynPanel"
        Me.SynPanel.Size = New System.Drawing.Size(394, 224)
        Me.SynPanel.TabIndex = 6
        '
        'GetDa
        '
        Me.AcceptButton = Me.OKButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(394, 224)
        Me.Controls.Add(Me.SynPanel)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "GetDa"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dasyn Settings"
        Me.SynPanel.ResumeLayout(False)
        Me.SynPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents Description As System.Windows.Forms.Label
    Private WithEvents SynList As System.Windows.Forms.ListBox
    Private WithEvents NoSyntax As System.Windows.Forms.CheckBox
    Private WithEvents OKButton As System.Windows.Forms.Button
    Private WithEvents CancelBtn As System.Windows.Forms.Button
    Private WithEvents SynPanel As System.Windows.Forms.Panel
End Class
