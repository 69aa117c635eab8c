<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Command
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Command))
        Me.txtCommand = New System.Windows.Forms.TextBox()
        Me.btnSend = New System.Windows.Forms.Button()
        Me.iltButtons = New System.Windows.Forms.ImageList(Me.components)
        Me.btnChecksum = New System.Windows.Forms.Button()
        Me.ttpButtons = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblCommandLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtCommand
        '
        Me.txtCommand.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCommand.Location = New System.Drawing.Point(3, 3)
        Me.txtCommand.Name = "txtCommand"
        Me.txtCommand.Size = New System.Drawing.Size(100, 20)
        Me.txtCommand.TabIndex = 0
        '
        'btnSend
        '
        Me.btnSend.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSend.ImageIndex = 1
        Me.btnSend.ImageList = Me.iltButtons
        Me.btnSend.Location = New System.Drawing.Point(138, 1)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(23, 23)
        Me.btnSend.TabIndex = 2
        Me.ttpButtons.SetToolTip(Me.btnSend, "Send Command")
        Me.btnSend.UseVisualStyleBackColor = True
        '
        'iltButtons
        '
        Me.iltButtons.ImageStream = CType(resources.GetObject("iltButtons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.iltButtons.TransparentColor = System.Drawing.Color.Magenta
        Me.iltButtons.Images.SetKeyName(0, "checksum.bmp")
        Me.iltButtons.Images.SetKeyName(1, "send.bmp")
        Me.iltButtons.Images.SetKeyName(2, "stopsend.bmp")
        '
        'btnChecksum
        '
        Me.btnChecksum.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnChecksum.ImageIndex = 0
        Me.btnChecksum.ImageList = Me.iltButtons
        Me.btnChecksum.Location = New System.Drawing.Point(109, 1)
        Me.btnChecksum.Name = "btnChecksum"
        Me.btnChecksum.Size = New System.Drawing.Size(23, 23)
        Me.btnChecksum.TabIndex = 1
        Me.ttpButtons.SetToolTip(Me.btnChecksum, "Append Checksum")
        Me.btnChecksum.UseVisualStyleBackColor = True
        '
        'lblCommandLabel
        '
        Me.lblCommandLabel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCommandLabel.Location = New System.Drawing.Point(0, 0)
        Me.lblCommandLabel.Name = "lblCommandLabel"
        Me.lblCommandLabel.Size = New System.Drawing.Size(100, 20)
        Me.lblCommandLabel.TabIndex = 3
        Me.lblCommandLabel.Text = "Command Label"
        Me.lblCommandLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Command
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnSend)
        Me.Controls.Add(Me.btnChecksum)
        Me.Controls.Add(Me.txtCommand)
        Me.Controls.Add(Me.lblCommandLabel)
        Me.Name = "Command"
        Me.Size = New System.Drawing.Size(165, 27)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents txtCommand As TextBox
    Private WithEvents btnChecksum As System.Windows.Forms.Button
    Private WithEvents btnSend As System.Windows.Forms.Button
    Private WithEvents ttpButtons As System.Windows.Forms.ToolTip
    Private WithEvents iltButtons As System.Windows.Forms.ImageList
    Friend WithEvents lblCommandLabel As System.Windows.Forms.Label

End Class
