<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSerialPortSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSerialPortSettings))
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbPort = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbBaud = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbParity = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbData = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rdoStop2 = New System.Windows.Forms.RadioButton()
        Me.rdoStop1 = New System.Windows.Forms.RadioButton()
        Me.chkDiscard = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkXon = New System.Windows.Forms.CheckBox()
        Me.chkRts = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOk.Location = New System.Drawing.Point(265, 97)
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
        Me.btnCancel.Location = New System.Drawing.Point(346, 97)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(45, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Port:"
        '
        'cmbPort
        '
        Me.cmbPort.FormattingEnabled = True
        Me.cmbPort.Location = New System.Drawing.Point(80, 12)
        Me.cmbPort.Name = "cmbPort"
        Me.cmbPort.Size = New System.Drawing.Size(121, 21)
        Me.cmbPort.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Baud Rate:"
        '
        'cmbBaud
        '
        Me.cmbBaud.FormattingEnabled = True
        Me.cmbBaud.Items.AddRange(New Object() {"110 ", "300 ", "600 ", "1200 ", "2400 ", "4800 ", "9600 ", "14400 ", "19200 ", "28800 ", "38400 ", "56000 ", "57600 ", "115200 ", "128000 ", "256000 "})
        Me.cmbBaud.Location = New System.Drawing.Point(80, 39)
        Me.cmbBaud.Name = "cmbBaud"
        Me.cmbBaud.Size = New System.Drawing.Size(121, 21)
        Me.cmbBaud.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(38, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Parity:"
        '
        'cmbParity
        '
        Me.cmbParity.FormattingEnabled = True
        Me.cmbParity.Items.AddRange(New Object() {"None", "Even", "Odd", "Mark", "Space"})
        Me.cmbParity.Location = New System.Drawing.Point(80, 66)
        Me.cmbParity.Name = "cmbParity"
        Me.cmbParity.Size = New System.Drawing.Size(121, 21)
        Me.cmbParity.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(21, 96)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Data Bits:"
        '
        'cmbData
        '
        Me.cmbData.FormattingEnabled = True
        Me.cmbData.Items.AddRange(New Object() {"5", "6", "7", "8"})
        Me.cmbData.Location = New System.Drawing.Point(80, 93)
        Me.cmbData.Name = "cmbData"
        Me.cmbData.Size = New System.Drawing.Size(121, 21)
        Me.cmbData.TabIndex = 9
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rdoStop2)
        Me.GroupBox1.Controls.Add(Me.rdoStop1)
        Me.GroupBox1.Location = New System.Drawing.Point(207, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(82, 41)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Stop Bits"
        '
        'rdoStop2
        '
        Me.rdoStop2.AutoSize = True
        Me.rdoStop2.Location = New System.Drawing.Point(43, 19)
        Me.rdoStop2.Name = "rdoStop2"
        Me.rdoStop2.Size = New System.Drawing.Size(31, 17)
        Me.rdoStop2.TabIndex = 1
        Me.rdoStop2.TabStop = True
        Me.rdoStop2.Text = "2"
        Me.rdoStop2.UseVisualStyleBackColor = True
        '
        'rdoStop1
        '
        Me.rdoStop1.AutoSize = True
        Me.rdoStop1.Location = New System.Drawing.Point(6, 19)
        Me.rdoStop1.Name = "rdoStop1"
        Me.rdoStop1.Size = New System.Drawing.Size(31, 17)
        Me.rdoStop1.TabIndex = 0
        Me.rdoStop1.TabStop = True
        Me.rdoStop1.Text = "1"
        Me.rdoStop1.UseVisualStyleBackColor = True
        '
        'chkDiscard
        '
        Me.chkDiscard.AutoSize = True
        Me.chkDiscard.Location = New System.Drawing.Point(207, 68)
        Me.chkDiscard.Name = "chkDiscard"
        Me.chkDiscard.Size = New System.Drawing.Size(88, 17)
        Me.chkDiscard.TabIndex = 11
        Me.chkDiscard.Text = "Discard Nulls"
        Me.chkDiscard.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkXon)
        Me.GroupBox2.Controls.Add(Me.chkRts)
        Me.GroupBox2.Location = New System.Drawing.Point(295, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(131, 41)
        Me.GroupBox2.TabIndex = 13
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Handshaking"
        '
        'chkXon
        '
        Me.chkXon.AutoSize = True
        Me.chkXon.Location = New System.Drawing.Point(60, 19)
        Me.chkXon.Name = "chkXon"
        Me.chkXon.Size = New System.Drawing.Size(69, 17)
        Me.chkXon.TabIndex = 1
        Me.chkXon.Text = "Xon/Xoff"
        Me.chkXon.UseVisualStyleBackColor = True
        '
        'chkRts
        '
        Me.chkRts.AutoSize = True
        Me.chkRts.Location = New System.Drawing.Point(6, 19)
        Me.chkRts.Name = "chkRts"
        Me.chkRts.Size = New System.Drawing.Size(48, 17)
        Me.chkRts.TabIndex = 0
        Me.chkRts.Text = "RTS"
        Me.chkRts.UseVisualStyleBackColor = True
        '
        'frmPortSettings
        '
        Me.AcceptButton = Me.btnOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(433, 132)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.chkDiscard)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmbData)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbParity)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbBaud)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbPort)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPortSettings"
        Me.ShowInTaskbar = False
        Me.Text = "Serial Port Settings"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents btnOk As System.Windows.Forms.Button
    Private WithEvents btnCancel As System.Windows.Forms.Button
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents cmbPort As System.Windows.Forms.ComboBox
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents cmbBaud As System.Windows.Forms.ComboBox
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents cmbParity As System.Windows.Forms.ComboBox
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents cmbData As System.Windows.Forms.ComboBox
    Private WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents rdoStop2 As System.Windows.Forms.RadioButton
    Private WithEvents rdoStop1 As System.Windows.Forms.RadioButton
    Private WithEvents chkDiscard As System.Windows.Forms.CheckBox
    Private WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Private WithEvents chkXon As System.Windows.Forms.CheckBox
    Private WithEvents chkRts As System.Windows.Forms.CheckBox
End Class
