<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.tspMain = New System.Windows.Forms.ToolStrip()
        Me.tbnSaveData = New System.Windows.Forms.ToolStripButton()
        Me.tbnSaveCommands = New System.Windows.Forms.ToolStripButton()
        Me.tbnLoad = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbdCheckMode = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tmiComp = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmiAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbnMultiSend = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tbtSendFreq = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbnSerialPort = New System.Windows.Forms.ToolStripButton()
        Me.tbnAbout = New System.Windows.Forms.ToolStripButton()
        Me.tbnSettings = New System.Windows.Forms.ToolStripButton()
        Me.ssPortInfo = New System.Windows.Forms.StatusStrip()
        Me.sslPort = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sslBaud = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sslData = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sslParity = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sslStop = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sslHandshake = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sslConnected = New System.Windows.Forms.ToolStripStatusLabel()
        Me.iltSendStatus = New System.Windows.Forms.ImageList(Me.components)
        Me.btnClearWindow = New System.Windows.Forms.Button()
        Me.btnOpenPort = New System.Windows.Forms.Button()
        Me.tmrResend = New System.Windows.Forms.Timer(Me.components)
        Me.ofdLoadCommands = New System.Windows.Forms.OpenFileDialog()
        Me.sfdSaveStuff = New System.Windows.Forms.SaveFileDialog()
        Me.tlpCommands = New System.Windows.Forms.TableLayoutPanel()
        Me.btnCommandLabels = New System.Windows.Forms.Button()
        Me.tlpComments = New System.Windows.Forms.TableLayoutPanel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtLabel8 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtLabel7 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtLabel6 = New System.Windows.Forms.TextBox()
        Me.txtLabel1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtLabel5 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtLabel2 = New System.Windows.Forms.TextBox()
        Me.txtLabel3 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtLabel4 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ttpCommandLabels = New System.Windows.Forms.ToolTip(Me.components)
        Me.sdlHistory = New Terminal.SerialDataListBox()
        Me.Command1 = New Terminal.Command()
        Me.Command3 = New Terminal.Command()
        Me.Command4 = New Terminal.Command()
        Me.Command2 = New Terminal.Command()
        Me.Command5 = New Terminal.Command()
        Me.Command6 = New Terminal.Command()
        Me.Command7 = New Terminal.Command()
        Me.Command8 = New Terminal.Command()
        Me.tspMain.SuspendLayout()
        Me.ssPortInfo.SuspendLayout()
        Me.tlpCommands.SuspendLayout()
        Me.tlpComments.SuspendLayout()
        Me.SuspendLayout()
        '
        'tspMain
        '
        Me.tspMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbnSaveData, Me.tbnSaveCommands, Me.tbnLoad, Me.ToolStripSeparator3, Me.tbdCheckMode, Me.ToolStripSeparator1, Me.tbnMultiSend, Me.ToolStripLabel1, Me.tbtSendFreq, Me.ToolStripLabel2, Me.ToolStripSeparator2, Me.tbnSerialPort, Me.tbnAbout, Me.tbnSettings})
        Me.tspMain.Location = New System.Drawing.Point(0, 0)
        Me.tspMain.Name = "tspMain"
        Me.tspMain.Size = New System.Drawing.Size(622, 25)
        Me.tspMain.TabIndex = 5
        Me.tspMain.Text = "ToolStrip1"
        '
        'tbnSaveData
        '
        Me.tbnSaveData.Image = CType(resources.GetObject("tbnSaveData.Image"), System.Drawing.Image)
        Me.tbnSaveData.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbnSaveData.Name = "tbnSaveData"
        Me.tbnSaveData.Size = New System.Drawing.Size(78, 22)
        Me.tbnSaveData.Text = "Save Data"
        '
        'tbnSaveCommands
        '
        Me.tbnSaveCommands.Image = CType(resources.GetObject("tbnSaveCommands.Image"), System.Drawing.Image)
        Me.tbnSaveCommands.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbnSaveCommands.Name = "tbnSaveCommands"
        Me.tbnSaveCommands.Size = New System.Drawing.Size(116, 22)
        Me.tbnSaveCommands.Text = "Save Commands"
        Me.tbnSaveCommands.ToolTipText = "Save Commands and Port Configuration"
        '
        'tbnLoad
        '
        Me.tbnLoad.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbnLoad.Image = CType(resources.GetObject("tbnLoad.Image"), System.Drawing.Image)
        Me.tbnLoad.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbnLoad.Name = "tbnLoad"
        Me.tbnLoad.Size = New System.Drawing.Size(23, 22)
        Me.tbnLoad.Text = "Load Commands and Configuration"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'tbdCheckMode
        '
        Me.tbdCheckMode.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbdCheckMode.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tmiComp, Me.tmiAdd})
        Me.tbdCheckMode.Image = CType(resources.GetObject("tbdCheckMode.Image"), System.Drawing.Image)
        Me.tbdCheckMode.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbdCheckMode.Name = "tbdCheckMode"
        Me.tbdCheckMode.Size = New System.Drawing.Size(29, 22)
        Me.tbdCheckMode.Text = "ToolStripDropDownButton1"
        Me.tbdCheckMode.ToolTipText = "Calculate 2's complement checksum"
        '
        'tmiComp
        '
        Me.tmiComp.Checked = True
        Me.tmiComp.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tmiComp.Image = CType(resources.GetObject("tmiComp.Image"), System.Drawing.Image)
        Me.tmiComp.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.tmiComp.Name = "tmiComp"
        Me.tmiComp.Size = New System.Drawing.Size(161, 22)
        Me.tmiComp.Text = "2's Complement"
        '
        'tmiAdd
        '
        Me.tmiAdd.Image = CType(resources.GetObject("tmiAdd.Image"), System.Drawing.Image)
        Me.tmiAdd.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.tmiAdd.Name = "tmiAdd"
        Me.tmiAdd.Size = New System.Drawing.Size(161, 22)
        Me.tmiAdd.Text = "Straight Add"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tbnMultiSend
        '
        Me.tbnMultiSend.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbnMultiSend.Image = CType(resources.GetObject("tbnMultiSend.Image"), System.Drawing.Image)
        Me.tbnMultiSend.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbnMultiSend.Name = "tbnMultiSend"
        Me.tbnMultiSend.Size = New System.Drawing.Size(23, 22)
        Me.tbnMultiSend.Text = "ToolStripButton1"
        Me.tbnMultiSend.ToolTipText = "Send packet once"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(92, 22)
        Me.ToolStripLabel1.Text = "Send frequency:"
        '
        'tbtSendFreq
        '
        Me.tbtSendFreq.Name = "tbtSendFreq"
        Me.tbtSendFreq.Size = New System.Drawing.Size(40, 25)
        Me.tbtSendFreq.Text = "500"
        Me.tbtSendFreq.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripLabel2.Text = "ms"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tbnSerialPort
        '
        Me.tbnSerialPort.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbnSerialPort.Image = CType(resources.GetObject("tbnSerialPort.Image"), System.Drawing.Image)
        Me.tbnSerialPort.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbnSerialPort.Name = "tbnSerialPort"
        Me.tbnSerialPort.Size = New System.Drawing.Size(23, 22)
        Me.tbnSerialPort.Text = "ToolStripButton2"
        Me.tbnSerialPort.ToolTipText = "Configure Serial Port"
        '
        'tbnAbout
        '
        Me.tbnAbout.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tbnAbout.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbnAbout.Image = CType(resources.GetObject("tbnAbout.Image"), System.Drawing.Image)
        Me.tbnAbout.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbnAbout.Name = "tbnAbout"
        Me.tbnAbout.Size = New System.Drawing.Size(23, 22)
        Me.tbnAbout.Text = "About ZenroRo Terminal"
        '
        'tbnSettings
        '
        Me.tbnSettings.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbnSettings.Image = CType(resources.GetObject("tbnSettings.Image"), System.Drawing.Image)
        Me.tbnSettings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbnSettings.Name = "tbnSettings"
        Me.tbnSettings.Size = New System.Drawing.Size(23, 22)
        Me.tbnSettings.Text = "Settings"
        '
        'ssPortInfo
        '
        Me.ssPortInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sslPort, Me.sslBaud, Me.sslData, Me.sslParity, Me.sslStop, Me.sslHandshake, Me.sslConnected})
        Me.ssPortInfo.Location = New System.Drawing.Point(0, 350)
        Me.ssPortInfo.Name = "ssPortInfo"
        Me.ssPortInfo.Size = New System.Drawing.Size(622, 22)
        Me.ssPortInfo.TabIndex = 4
        Me.ssPortInfo.Text = "StatusStrip1"
        '
        'sslPort
        '
        Me.sslPort.AutoSize = False
        Me.sslPort.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.sslPort.Name = "sslPort"
        Me.sslPort.Size = New System.Drawing.Size(75, 17)
        Me.sslPort.Text = "Port: COM1"
        Me.sslPort.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'sslBaud
        '
        Me.sslBaud.AutoSize = False
        Me.sslBaud.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.sslBaud.Name = "sslBaud"
        Me.sslBaud.Size = New System.Drawing.Size(80, 17)
        Me.sslBaud.Text = "Baud: 9600"
        Me.sslBaud.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'sslData
        '
        Me.sslData.AutoSize = False
        Me.sslData.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.sslData.Name = "sslData"
        Me.sslData.Size = New System.Drawing.Size(70, 17)
        Me.sslData.Text = "Data Bits: 8"
        Me.sslData.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'sslParity
        '
        Me.sslParity.AutoSize = False
        Me.sslParity.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.sslParity.Name = "sslParity"
        Me.sslParity.Size = New System.Drawing.Size(80, 17)
        Me.sslParity.Text = "Parity: None"
        Me.sslParity.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'sslStop
        '
        Me.sslStop.AutoSize = False
        Me.sslStop.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.sslStop.Name = "sslStop"
        Me.sslStop.Size = New System.Drawing.Size(70, 17)
        Me.sslStop.Text = "Stop Bits: 1"
        Me.sslStop.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'sslHandshake
        '
        Me.sslHandshake.AutoSize = False
        Me.sslHandshake.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.sslHandshake.Name = "sslHandshake"
        Me.sslHandshake.Size = New System.Drawing.Size(120, 17)
        Me.sslHandshake.Text = "Handshake: None"
        Me.sslHandshake.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'sslConnected
        '
        Me.sslConnected.Image = My.Resources.Resources.portClosed
        Me.sslConnected.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.sslConnected.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.sslConnected.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.sslConnected.Name = "sslConnected"
        Me.sslConnected.Size = New System.Drawing.Size(112, 17)
        Me.sslConnected.Spring = True
        Me.sslConnected.Text = "Port Closed"
        Me.sslConnected.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.sslConnected.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'iltSendStatus
        '
        Me.iltSendStatus.ImageStream = CType(resources.GetObject("iltSendStatus.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.iltSendStatus.TransparentColor = System.Drawing.Color.Fuchsia
        Me.iltSendStatus.Images.SetKeyName(0, "sendmulti.bmp")
        Me.iltSendStatus.Images.SetKeyName(1, "sendsingle.bmp")
        '
        'btnClearWindow
        '
        Me.btnClearWindow.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClearWindow.Location = New System.Drawing.Point(434, 192)
        Me.btnClearWindow.Name = "btnClearWindow"
        Me.btnClearWindow.Size = New System.Drawing.Size(85, 23)
        Me.btnClearWindow.TabIndex = 7
        Me.btnClearWindow.Text = "Clear Window"
        Me.btnClearWindow.UseVisualStyleBackColor = True
        '
        'btnOpenPort
        '
        Me.btnOpenPort.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOpenPort.Location = New System.Drawing.Point(525, 192)
        Me.btnOpenPort.Name = "btnOpenPort"
        Me.btnOpenPort.Size = New System.Drawing.Size(85, 23)
        Me.btnOpenPort.TabIndex = 8
        Me.btnOpenPort.Text = "Open Port"
        Me.btnOpenPort.UseVisualStyleBackColor = True
        '
        'tmrResend
        '
        Me.tmrResend.Interval = 500
        '
        'ofdLoadCommands
        '
        Me.ofdLoadCommands.FileName = "OpenFileDialog1"
        Me.ofdLoadCommands.Filter = "Terminal Command Files (*.tcc)|*.tcc|All Files (*.*)|*.*"
        '
        'tlpCommands
        '
        Me.tlpCommands.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tlpCommands.ColumnCount = 2
        Me.tlpCommands.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpCommands.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpCommands.Controls.Add(Me.Command1, 0, 0)
        Me.tlpCommands.Controls.Add(Me.Command3, 0, 2)
        Me.tlpCommands.Controls.Add(Me.Command4, 0, 3)
        Me.tlpCommands.Controls.Add(Me.Command2, 0, 1)
        Me.tlpCommands.Controls.Add(Me.Command5, 1, 0)
        Me.tlpCommands.Controls.Add(Me.Command6, 1, 1)
        Me.tlpCommands.Controls.Add(Me.Command7, 1, 2)
        Me.tlpCommands.Controls.Add(Me.Command8, 1, 3)
        Me.tlpCommands.Location = New System.Drawing.Point(12, 221)
        Me.tlpCommands.Name = "tlpCommands"
        Me.tlpCommands.RowCount = 4
        Me.tlpCommands.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpCommands.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpCommands.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpCommands.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpCommands.Size = New System.Drawing.Size(598, 126)
        Me.tlpCommands.TabIndex = 9
        '
        'btnCommandLabels
        '
        Me.btnCommandLabels.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCommandLabels.Location = New System.Drawing.Point(12, 192)
        Me.btnCommandLabels.Name = "btnCommandLabels"
        Me.btnCommandLabels.Size = New System.Drawing.Size(129, 23)
        Me.btnCommandLabels.TabIndex = 10
        Me.btnCommandLabels.Text = "Edit Command Labels"
        Me.btnCommandLabels.UseVisualStyleBackColor = True
        '
        'tlpComments
        '
        Me.tlpComments.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tlpComments.BackColor = System.Drawing.SystemColors.ControlDark
        Me.tlpComments.ColumnCount = 4
        Me.tlpComments.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpComments.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpComments.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpComments.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpComments.Controls.Add(Me.Label8, 2, 3)
        Me.tlpComments.Controls.Add(Me.txtLabel8, 3, 3)
        Me.tlpComments.Controls.Add(Me.Label6, 2, 2)
        Me.tlpComments.Controls.Add(Me.txtLabel7, 3, 2)
        Me.tlpComments.Controls.Add(Me.Label4, 2, 1)
        Me.tlpComments.Controls.Add(Me.txtLabel6, 3, 1)
        Me.tlpComments.Controls.Add(Me.txtLabel1, 1, 0)
        Me.tlpComments.Controls.Add(Me.Label1, 0, 0)
        Me.tlpComments.Controls.Add(Me.Label2, 2, 0)
        Me.tlpComments.Controls.Add(Me.txtLabel5, 3, 0)
        Me.tlpComments.Controls.Add(Me.Label3, 0, 1)
        Me.tlpComments.Controls.Add(Me.txtLabel2, 1, 1)
        Me.tlpComments.Controls.Add(Me.txtLabel3, 1, 2)
        Me.tlpComments.Controls.Add(Me.Label5, 0, 2)
        Me.tlpComments.Controls.Add(Me.txtLabel4, 1, 3)
        Me.tlpComments.Controls.Add(Me.Label7, 0, 3)
        Me.tlpComments.Location = New System.Drawing.Point(12, 192)
        Me.tlpComments.Name = "tlpComments"
        Me.tlpComments.RowCount = 4
        Me.tlpComments.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpComments.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpComments.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpComments.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpComments.Size = New System.Drawing.Size(598, 119)
        Me.tlpComments.TabIndex = 11
        Me.tlpComments.Visible = False
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(302, 96)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(95, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Command 8 Label:"
        '
        'txtLabel8
        '
        Me.txtLabel8.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLabel8.Location = New System.Drawing.Point(403, 90)
        Me.txtLabel8.Name = "txtLabel8"
        Me.txtLabel8.Size = New System.Drawing.Size(192, 20)
        Me.txtLabel8.TabIndex = 15
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(302, 66)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(95, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Command 7 Label:"
        '
        'txtLabel7
        '
        Me.txtLabel7.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLabel7.Location = New System.Drawing.Point(403, 61)
        Me.txtLabel7.Name = "txtLabel7"
        Me.txtLabel7.Size = New System.Drawing.Size(192, 20)
        Me.txtLabel7.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(302, 37)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(95, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Command 6 Label:"
        '
        'txtLabel6
        '
        Me.txtLabel6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLabel6.Location = New System.Drawing.Point(403, 32)
        Me.txtLabel6.Name = "txtLabel6"
        Me.txtLabel6.Size = New System.Drawing.Size(192, 20)
        Me.txtLabel6.TabIndex = 7
        '
        'txtLabel1
        '
        Me.txtLabel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLabel1.Location = New System.Drawing.Point(104, 3)
        Me.txtLabel1.Name = "txtLabel1"
        Me.txtLabel1.Size = New System.Drawing.Size(192, 20)
        Me.txtLabel1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Command 1 Label:"
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(302, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Command 5 Label:"
        '
        'txtLabel5
        '
        Me.txtLabel5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLabel5.Location = New System.Drawing.Point(403, 3)
        Me.txtLabel5.Name = "txtLabel5"
        Me.txtLabel5.Size = New System.Drawing.Size(192, 20)
        Me.txtLabel5.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 37)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Command 2 Label:"
        '
        'txtLabel2
        '
        Me.txtLabel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLabel2.Location = New System.Drawing.Point(104, 32)
        Me.txtLabel2.Name = "txtLabel2"
        Me.txtLabel2.Size = New System.Drawing.Size(192, 20)
        Me.txtLabel2.TabIndex = 5
        '
        'txtLabel3
        '
        Me.txtLabel3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLabel3.Location = New System.Drawing.Point(104, 61)
        Me.txtLabel3.Name = "txtLabel3"
        Me.txtLabel3.Size = New System.Drawing.Size(192, 20)
        Me.txtLabel3.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 66)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(95, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Command 3 Label:"
        '
        'txtLabel4
        '
        Me.txtLabel4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLabel4.Location = New System.Drawing.Point(104, 90)
        Me.txtLabel4.Name = "txtLabel4"
        Me.txtLabel4.Size = New System.Drawing.Size(192, 20)
        Me.txtLabel4.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 96)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(95, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Command 4 Label:"
        '
        'sdlHistory
        '
        Me.sdlHistory.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sdlHistory.AutoScroll = True
        Me.sdlHistory.AutoScrollMinSize = New System.Drawing.Size(548, 0)
        Me.sdlHistory.BackColor = System.Drawing.Color.White
        Me.sdlHistory.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.sdlHistory.Font = New System.Drawing.Font("Lucida Console", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sdlHistory.Location = New System.Drawing.Point(12, 28)
        Me.sdlHistory.Name = "sdlHistory"
        Me.sdlHistory.ReceiveBackColor = System.Drawing.Color.White
        Me.sdlHistory.ReceiveForeColor = System.Drawing.Color.Navy
        Me.sdlHistory.SelectedIndex = -1
        Me.sdlHistory.SelectedItem = Nothing
        Me.sdlHistory.Size = New System.Drawing.Size(598, 158)
        Me.sdlHistory.TabIndex = 6
        Me.sdlHistory.TransmitBackColor = System.Drawing.Color.White
        Me.sdlHistory.TransmitForeColor = System.Drawing.Color.Maroon
        '
        'Command1
        '
        Me.Command1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Command1.CanSend = True
        Me.Command1.CommandText = ""
        Me.Command1.Location = New System.Drawing.Point(3, 3)
        Me.Command1.Name = "Command1"
        Me.Command1.OverlayLabel = False
        Me.Command1.Size = New System.Drawing.Size(293, 25)
        Me.Command1.TabIndex = 0
        '
        'Command3
        '
        Me.Command3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Command3.CanSend = True
        Me.Command3.CommandText = ""
        Me.Command3.Location = New System.Drawing.Point(3, 65)
        Me.Command3.Name = "Command3"
        Me.Command3.OverlayLabel = False
        Me.Command3.Size = New System.Drawing.Size(293, 25)
        Me.Command3.TabIndex = 2
        '
        'Command4
        '
        Me.Command4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Command4.CanSend = True
        Me.Command4.CommandText = ""
        Me.Command4.Location = New System.Drawing.Point(3, 96)
        Me.Command4.Name = "Command4"
        Me.Command4.OverlayLabel = False
        Me.Command4.Size = New System.Drawing.Size(293, 27)
        Me.Command4.TabIndex = 3
        '
        'Command2
        '
        Me.Command2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Command2.CanSend = True
        Me.Command2.CommandText = ""
        Me.Command2.Location = New System.Drawing.Point(3, 34)
        Me.Command2.Name = "Command2"
        Me.Command2.OverlayLabel = False
        Me.Command2.Size = New System.Drawing.Size(293, 25)
        Me.Command2.TabIndex = 1
        '
        'Command5
        '
        Me.Command5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Command5.CanSend = True
        Me.Command5.CommandText = ""
        Me.Command5.Location = New System.Drawing.Point(302, 3)
        Me.Command5.Name = "Command5"
        Me.Command5.OverlayLabel = False
        Me.Command5.Size = New System.Drawing.Size(293, 25)
        Me.Command5.TabIndex = 4
        '
        'Command6
        '
        Me.Command6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Command6.CanSend = True
        Me.Command6.CommandText = ""
        Me.Command6.Location = New System.Drawing.Point(302, 34)
        Me.Command6.Name = "Command6"
        Me.Command6.OverlayLabel = False
        Me.Command6.Size = New System.Drawing.Size(293, 25)
        Me.Command6.TabIndex = 5
        '
        'Command7
        '
        Me.Command7.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Command7.CanSend = True
        Me.Command7.CommandText = ""
        Me.Command7.Location = New System.Drawing.Point(302, 65)
        Me.Command7.Name = "Command7"
        Me.Command7.OverlayLabel = False
        Me.Command7.Size = New System.Drawing.Size(293, 25)
        Me.Command7.TabIndex = 6
        '
        'Command8
        '
        Me.Command8.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Command8.CanSend = True
        Me.Command8.CommandText = ""
        Me.Command8.Location = New System.Drawing.Point(302, 96)
        Me.Command8.Name = "Command8"
        Me.Command8.OverlayLabel = False
        Me.Command8.Size = New System.Drawing.Size(293, 27)
        Me.Command8.TabIndex = 7
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(622, 372)
        Me.Controls.Add(Me.btnCommandLabels)
        Me.Controls.Add(Me.btnClearWindow)
        Me.Controls.Add(Me.btnOpenPort)
        Me.Controls.Add(Me.ssPortInfo)
        Me.Controls.Add(Me.tspMain)
        Me.Controls.Add(Me.sdlHistory)
        Me.Controls.Add(Me.tlpCommands)
        Me.Controls.Add(Me.tlpComments)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(630, 400)
        Me.Name = "frmMain"
        Me.Text = "ZenroRo Terminal"
        Me.tspMain.ResumeLayout(False)
        Me.tspMain.PerformLayout()
        Me.ssPortInfo.ResumeLayout(False)
        Me.ssPortInfo.PerformLayout()
        Me.tlpCommands.ResumeLayout(False)
        Me.tlpComments.ResumeLayout(False)
        Me.tlpComments.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents sslPort As System.Windows.Forms.ToolStripStatusLabel
    Private WithEvents sslBaud As System.Windows.Forms.ToolStripStatusLabel
    Private WithEvents sslParity As System.Windows.Forms.ToolStripStatusLabel
    Private WithEvents sslData As System.Windows.Forms.ToolStripStatusLabel
    Private WithEvents sslStop As System.Windows.Forms.ToolStripStatusLabel
    Private WithEvents sslHandshake As System.Windows.Forms.ToolStripStatusLabel
    Private WithEvents sslConnected As System.Windows.Forms.ToolStripStatusLabel
    Private WithEvents sdlHistory As Terminal.SerialDataListBox
    Private WithEvents tspMain As System.Windows.Forms.ToolStrip
    Private WithEvents tbdCheckMode As System.Windows.Forms.ToolStripDropDownButton
    Private WithEvents tmiComp As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tmiAdd As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Command1 As Terminal.Command
    Private WithEvents Command2 As Terminal.Command
    Private WithEvents Command3 As Terminal.Command
    Private WithEvents Command4 As Terminal.Command
    Private WithEvents ssPortInfo As System.Windows.Forms.StatusStrip
    Private WithEvents tbnMultiSend As System.Windows.Forms.ToolStripButton
    Private WithEvents iltSendStatus As System.Windows.Forms.ImageList
    Private WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Private WithEvents tbtSendFreq As System.Windows.Forms.ToolStripTextBox
    Private WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Private WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents tbnSerialPort As System.Windows.Forms.ToolStripButton
    Private WithEvents btnOpenPort As System.Windows.Forms.Button
    Private WithEvents btnClearWindow As System.Windows.Forms.Button
    Private WithEvents tmrResend As System.Windows.Forms.Timer
    Private WithEvents tlpCommands As System.Windows.Forms.TableLayoutPanel
    Private WithEvents Command5 As Terminal.Command
    Private WithEvents Command6 As Terminal.Command
    Private WithEvents Command7 As Terminal.Command
    Private WithEvents Command8 As Terminal.Command
    Private WithEvents ofdLoadCommands As System.Windows.Forms.OpenFileDialog
    Private WithEvents sfdSaveStuff As System.Windows.Forms.SaveFileDialog
    Private WithEvents ttpCommandLabels As System.Windows.Forms.ToolTip
    Private WithEvents tbnSaveData As System.Windows.Forms.ToolStripButton
    Private WithEvents tbnSaveCommands As System.Windows.Forms.ToolStripButton
    Private WithEvents tbnLoad As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents tbnAbout As System.Windows.Forms.ToolStripButton
    Private WithEvents tbnSettings As System.Windows.Forms.ToolStripButton
    Private WithEvents btnCommandLabels As System.Windows.Forms.Button
    Private WithEvents tlpComments As System.Windows.Forms.TableLayoutPanel
    Private WithEvents Label8 As System.Windows.Forms.Label
    Private WithEvents txtLabel8 As System.Windows.Forms.TextBox
    Private WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents txtLabel7 As System.Windows.Forms.TextBox
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents txtLabel6 As System.Windows.Forms.TextBox
    Private WithEvents txtLabel1 As System.Windows.Forms.TextBox
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents txtLabel5 As System.Windows.Forms.TextBox
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents txtLabel2 As System.Windows.Forms.TextBox
    Private WithEvents txtLabel3 As System.Windows.Forms.TextBox
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents txtLabel4 As System.Windows.Forms.TextBox
    Private WithEvents Label7 As System.Windows.Forms.Label

End Class
