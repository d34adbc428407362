<Global.System.ComponentModel.DesignerCategory("form")> _
Partial Class Code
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Code))
        Me.ACode = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'ACode
        '
        Me.ACode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ACode.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ACode.Location = New System.Drawing.Point(0, 0)
        Me.ACode.Multiline = True
        Me.ACode.Name = "ACode"
        Me.ACode.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ACode.Size = New System.Drawing.Size(156, 234)
        Me.ACode.TabIndex = 0
        Me.ACode.Text = resources.GetString("ACode.Text")
        '
        'Code
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(156, 234)
        Me.Controls.Add(Me.ACode)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Code"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Characters"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents ACode As System.Windows.Forms.TextBox
End Class
