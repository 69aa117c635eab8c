<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAppSettings
    Inherits System.Windows.Forms.Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAppSettings))
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.chkAutoClear = New System.Windows.Forms.CheckBox
        Me.chkDisplayTime = New System.Windows.Forms.CheckBox
        Me.chkOverlay = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOk.Location = New System.Drawing.Point(160, 134)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 0
        Me.btnOk.Text = "OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(241, 134)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'chkAutoClear
        '
        Me.chkAutoClear.AutoSize = True
        Me.chkAutoClear.Location = New System.Drawing.Point(12, 12)
        Me.chkAutoClear.Name = "chkAutoClear"
        Me.chkAutoClear.Size = New System.Drawing.Size(180, 17)
        Me.chkAutoClear.TabIndex = 2
        Me.chkAutoClear.Text = "Clear window when opening port"
        Me.chkAutoClear.UseVisualStyleBackColor = True
        '
        'chkDisplayTime
        '
        Me.chkDisplayTime.AutoSize = True
        Me.chkDisplayTime.Location = New System.Drawing.Point(12, 35)
        Me.chkDisplayTime.Name = "chkDisplayTime"
        Me.chkDisplayTime.Size = New System.Drawing.Size(197, 17)
        Me.chkDisplayTime.TabIndex = 3
        Me.chkDisplayTime.Text = "Display timestamps in data save files"
        Me.chkDisplayTime.UseVisualStyleBackColor = True
        '
        'chkOverlay
        '
        Me.chkOverlay.AutoSize = True
        Me.chkOverlay.Location = New System.Drawing.Point(12, 58)
        Me.chkOverlay.Name = "chkOverlay"
        Me.chkOverlay.Size = New System.Drawing.Size(194, 17)
        Me.chkOverlay.TabIndex = 4
        Me.chkOverlay.Text = "Overlay command boxes with labels"
        Me.chkOverlay.UseVisualStyleBackColor = True
        '
        'frmAppSettings
        '
        Me.AcceptButton = Me.btnOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(328, 169)
        Me.Controls.Add(Me.chkOverlay)
        Me.Controls.Add(Me.chkDisplayTime)
        Me.Controls.Add(Me.chkAutoClear)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAppSettings"
        Me.Text = "Terminal Settings"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents chkAutoClear As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayTime As System.Windows.Forms.CheckBox
    Friend WithEvents chkOverlay As System.Windows.Forms.CheckBox
End Class
