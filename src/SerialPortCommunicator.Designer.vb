Partial Class SerialPortCommunicator
    Inherits System.ComponentModel.Component

    'NOTE: the Dispose method will still be called by the parent Form objects
    'even tho it is declared protected here.
	Protected Overrides Overloads Sub Dispose(ByVal disposing As Boolean)
		If Not Me.disposedValue Then
			If disposing Then

				'Remove data received handler
				RemoveHandler Me.port.DataReceived, AddressOf Me.SerialDataReceived

				'Dispose serial port
				Me.port.Dispose()

				If components IsNot Nothing Then components.Dispose()
			End If
		End If
		Me.disposedValue = True
		MyBase.Dispose(disposing)

	End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

#Region "Windows Form Designer generated code"

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
		components = New System.ComponentModel.Container()
		Me.cmuData = New System.Windows.Forms.ContextMenuStrip(components)
		Me.cmiData5 = New System.Windows.Forms.ToolStripMenuItem()
		Me.cmiData6 = New System.Windows.Forms.ToolStripMenuItem()
		Me.cmiData7 = New System.Windows.Forms.ToolStripMenuItem()
		Me.cmiData8 = New System.Windows.Forms.ToolStripMenuItem()
		Me.cmuStop = New System.Windows.Forms.ContextMenuStrip(components)
		Me.cmiStop1 = New System.Windows.Forms.ToolStripMenuItem()
		Me.cmiStop2 = New System.Windows.Forms.ToolStripMenuItem()
		Me.cmuHandshake = New System.Windows.Forms.ContextMenuStrip(components)
		Me.cmiHandshakeNone = New System.Windows.Forms.ToolStripMenuItem()
		Me.cmiHandshakeRts = New System.Windows.Forms.ToolStripMenuItem()
		Me.cmiHandshakeXonXoff = New System.Windows.Forms.ToolStripMenuItem()
		Me.cmiHandshakeBoth = New System.Windows.Forms.ToolStripMenuItem()
		Me.cmuPort = New System.Windows.Forms.ContextMenuStrip(components)
		Me.cmuBaud = New System.Windows.Forms.ContextMenuStrip(components)
		Me.cmiBaud110 = New System.Windows.Forms.ToolStripMenuItem()
		Me.cmiBaud300 = New System.Windows.Forms.ToolStripMenuItem()
		Me.cmiBaud600 = New System.Windows.Forms.ToolStripMenuItem()
		Me.cmiBaud1200 = New System.Windows.Forms.ToolStripMenuItem()
		Me.cmiBaud2400 = New System.Windows.Forms.ToolStripMenuItem()
		Me.cmiBaud4800 = New System.Windows.Forms.ToolStripMenuItem()
		Me.cmiBaud9600 = New System.Windows.Forms.ToolStripMenuItem()
		Me.cmiBaud14400 = New System.Windows.Forms.ToolStripMenuItem()
		Me.cmiBaud19200 = New System.Windows.Forms.ToolStripMenuItem()
		Me.cmiBaud28800 = New System.Windows.Forms.ToolStripMenuItem()
		Me.cmiBaud38400 = New System.Windows.Forms.ToolStripMenuItem()
		Me.cmiBaud56000 = New System.Windows.Forms.ToolStripMenuItem()
		Me.cmiBaud57600 = New System.Windows.Forms.ToolStripMenuItem()
		Me.cmiBaud115200 = New System.Windows.Forms.ToolStripMenuItem()
		Me.cmiBaud128000 = New System.Windows.Forms.ToolStripMenuItem()
		Me.cmiBaud256000 = New System.Windows.Forms.ToolStripMenuItem()
		Me.cmuParity = New System.Windows.Forms.ContextMenuStrip(components)
		Me.cmiParityNone = New System.Windows.Forms.ToolStripMenuItem()
		Me.cmiParityEven = New System.Windows.Forms.ToolStripMenuItem()
		Me.cmiParityOdd = New System.Windows.Forms.ToolStripMenuItem()
		Me.cmiParityMark = New System.Windows.Forms.ToolStripMenuItem()
		Me.cmiParitySpace = New System.Windows.Forms.ToolStripMenuItem()
		Me.cmuData.SuspendLayout()
		Me.cmuStop.SuspendLayout()
		Me.cmuHandshake.SuspendLayout()
		Me.cmuBaud.SuspendLayout()
		Me.cmuParity.SuspendLayout()
		'
		'cmuData
		'
		Me.cmuData.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmiData5, Me.cmiData6, Me.cmiData7, Me.cmiData8})
		Me.cmuData.Name = "cmuData"
		Me.cmuData.Size = New System.Drawing.Size(92, 92)
		'
		'cmiData5
		'
		Me.cmiData5.Name = "cmiData5"
		Me.cmiData5.Size = New System.Drawing.Size(91, 22)
		Me.cmiData5.Text = "5"
		'
		'cmiData6
		'
		Me.cmiData6.Name = "cmiData6"
		Me.cmiData6.Size = New System.Drawing.Size(91, 22)
		Me.cmiData6.Text = "6"
		'
		'cmiData7
		'
		Me.cmiData7.Name = "cmiData7"
		Me.cmiData7.Size = New System.Drawing.Size(91, 22)
		Me.cmiData7.Text = "7"
		'
		'cmiData8
		'
		Me.cmiData8.Name = "cmiData8"
		Me.cmiData8.Size = New System.Drawing.Size(91, 22)
		Me.cmiData8.Text = "8"
		'
		'cmuStop
		'
		Me.cmuStop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmiStop1, Me.cmiStop2})
		Me.cmuStop.Name = "cmuStop"
		Me.cmuStop.Size = New System.Drawing.Size(92, 48)
		'
		'cmiStop1
		'
		Me.cmiStop1.Name = "cmiStop1"
		Me.cmiStop1.Size = New System.Drawing.Size(91, 22)
		Me.cmiStop1.Text = "1"
		'
		'cmiStop2
		'
		Me.cmiStop2.Name = "cmiStop2"
		Me.cmiStop2.Size = New System.Drawing.Size(91, 22)
		Me.cmiStop2.Text = "2"
		'
		'cmuHandshake
		'
		Me.cmuHandshake.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmiHandshakeNone, Me.cmiHandshakeRts, Me.cmiHandshakeXonXoff, Me.cmiHandshakeBoth})
		Me.cmuHandshake.Name = "cmuHandshake"
		Me.cmuHandshake.Size = New System.Drawing.Size(128, 92)
		'
		'cmiHandshakeNone
		'
		Me.cmiHandshakeNone.Name = "cmiHandshakeNone"
		Me.cmiHandshakeNone.Size = New System.Drawing.Size(127, 22)
		Me.cmiHandshakeNone.Text = "None"
		'
		'cmiHandshakeRts
		'
		Me.cmiHandshakeRts.Name = "cmiHandshakeRts"
		Me.cmiHandshakeRts.Size = New System.Drawing.Size(127, 22)
		Me.cmiHandshakeRts.Text = "RTS"
		'
		'cmiHandshakeXonXoff
		'
		Me.cmiHandshakeXonXoff.Name = "cmiHandshakeXonXoff"
		Me.cmiHandshakeXonXoff.Size = New System.Drawing.Size(127, 22)
		Me.cmiHandshakeXonXoff.Text = "Xon/Xoff"
		'
		'cmiHandshakeBoth
		'
		Me.cmiHandshakeBoth.Name = "cmiHandshakeBoth"
		Me.cmiHandshakeBoth.Size = New System.Drawing.Size(127, 22)
		Me.cmiHandshakeBoth.Text = "Both"
		'
		'cmuPort
		'
		Me.cmuPort.Name = "cmuPort"
		Me.cmuPort.Size = New System.Drawing.Size(61, 4)
		'
		'cmuBaud
		'
		Me.cmuBaud.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmiBaud110, Me.cmiBaud300, Me.cmiBaud600, Me.cmiBaud1200, Me.cmiBaud2400, Me.cmiBaud4800, Me.cmiBaud9600, Me.cmiBaud14400, Me.cmiBaud19200, Me.cmiBaud28800, Me.cmiBaud38400, Me.cmiBaud56000, Me.cmiBaud57600, Me.cmiBaud115200, Me.cmiBaud128000, Me.cmiBaud256000})
		Me.cmuBaud.Name = "cmuBaud"
		Me.cmuBaud.Size = New System.Drawing.Size(122, 356)
		'
		'cmiBaud110
		'
		Me.cmiBaud110.Name = "cmiBaud110"
		Me.cmiBaud110.Size = New System.Drawing.Size(121, 22)
		Me.cmiBaud110.Text = "110"
		'
		'cmiBaud300
		'
		Me.cmiBaud300.Name = "cmiBaud300"
		Me.cmiBaud300.Size = New System.Drawing.Size(121, 22)
		Me.cmiBaud300.Text = "300"
		'
		'cmiBaud600
		'
		Me.cmiBaud600.Name = "cmiBaud600"
		Me.cmiBaud600.Size = New System.Drawing.Size(121, 22)
		Me.cmiBaud600.Text = "600"
		'
		'cmiBaud1200
		'
		Me.cmiBaud1200.Name = "cmiBaud1200"
		Me.cmiBaud1200.Size = New System.Drawing.Size(121, 22)
		Me.cmiBaud1200.Text = "1200"
		'
		'cmiBaud2400
		'
		Me.cmiBaud2400.Name = "cmiBaud2400"
		Me.cmiBaud2400.Size = New System.Drawing.Size(121, 22)
		Me.cmiBaud2400.Text = "2400"
		'
		'cmiBaud4800
		'
		Me.cmiBaud4800.Name = "cmiBaud4800"
		Me.cmiBaud4800.Size = New System.Drawing.Size(121, 22)
		Me.cmiBaud4800.Text = "4800"
		'
		'cmiBaud9600
		'
		Me.cmiBaud9600.Name = "cmiBaud9600"
		Me.cmiBaud9600.Size = New System.Drawing.Size(121, 22)
		Me.cmiBaud9600.Text = "9600"
		'
		'cmiBaud14400
		'
		Me.cmiBaud14400.Name = "cmiBaud14400"
		Me.cmiBaud14400.Size = New System.Drawing.Size(121, 22)
		Me.cmiBaud14400.Text = "14400"
		'
		'cmiBaud19200
		'
		Me.cmiBaud19200.Name = "cmiBaud19200"
		Me.cmiBaud19200.Size = New System.Drawing.Size(121, 22)
		Me.cmiBaud19200.Text = "19200"
		'
		'cmiBaud28800
		'
		Me.cmiBaud28800.Name = "cmiBaud28800"
		Me.cmiBaud28800.Size = New System.Drawing.Size(121, 22)
		Me.cmiBaud28800.Text = "28800"
		'
		'cmiBaud38400
		'
		Me.cmiBaud38400.Name = "cmiBaud38400"
		Me.cmiBaud38400.Size = New System.Drawing.Size(121, 22)
		Me.cmiBaud38400.Text = "38400"
		'
		'cmiBaud56000
		'
		Me.cmiBaud56000.Name = "cmiBaud56000"
		Me.cmiBaud56000.Size = New System.Drawing.Size(121, 22)
		Me.cmiBaud56000.Text = "56000"
		'
		'cmiBaud57600
		'
		Me.cmiBaud57600.Name = "cmiBaud57600"
		Me.cmiBaud57600.Size = New System.Drawing.Size(121, 22)
		Me.cmiBaud57600.Text = "57600"
		'
		'cmiBaud115200
		'
		Me.cmiBaud115200.Name = "cmiBaud115200"
		Me.cmiBaud115200.Size = New System.Drawing.Size(121, 22)
		Me.cmiBaud115200.Text = "115200"
		'
		'cmiBaud128000
		'
		Me.cmiBaud128000.Name = "cmiBaud128000"
		Me.cmiBaud128000.Size = New System.Drawing.Size(121, 22)
		Me.cmiBaud128000.Text = "128000"
		'
		'cmiBaud256000
		'
		Me.cmiBaud256000.Name = "cmiBaud256000"
		Me.cmiBaud256000.Size = New System.Drawing.Size(121, 22)
		Me.cmiBaud256000.Text = "256000"
		'
		'cmuParity
		'
		Me.cmuParity.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmiParityNone, Me.cmiParityEven, Me.cmiParityOdd, Me.cmiParityMark, Me.cmiParitySpace})
		Me.cmuParity.Name = "cmuParity"
		Me.cmuParity.Size = New System.Drawing.Size(115, 114)
		'
		'cmiParityNone
		'
		Me.cmiParityNone.Name = "cmiParityNone"
		Me.cmiParityNone.Size = New System.Drawing.Size(114, 22)
		Me.cmiParityNone.Text = "None"
		'
		'cmiParityEven
		'
		Me.cmiParityEven.Name = "cmiParityEven"
		Me.cmiParityEven.Size = New System.Drawing.Size(114, 22)
		Me.cmiParityEven.Text = "Even"
		'
		'cmiParityOdd
		'
		Me.cmiParityOdd.Name = "cmiParityOdd"
		Me.cmiParityOdd.Size = New System.Drawing.Size(114, 22)
		Me.cmiParityOdd.Text = "Odd"
		'
		'cmiParityMark
		'
		Me.cmiParityMark.Name = "cmiParityMark"
		Me.cmiParityMark.Size = New System.Drawing.Size(114, 22)
		Me.cmiParityMark.Text = "Mark"
		'
		'cmiParitySpace
		'
		Me.cmiParitySpace.Name = "cmiParitySpace"
		Me.cmiParitySpace.Size = New System.Drawing.Size(114, 22)
		Me.cmiParitySpace.Text = "Space"
		Me.cmuData.ResumeLayout(False)
		Me.cmuStop.ResumeLayout(False)
		Me.cmuHandshake.ResumeLayout(False)
		Me.cmuBaud.ResumeLayout(False)
		Me.cmuParity.ResumeLayout(False)

	End Sub

#End Region

	Private WithEvents cmuData As ContextMenuStrip
	Private WithEvents cmiData5 As ToolStripMenuItem
	Private WithEvents cmiData6 As ToolStripMenuItem
	Private WithEvents cmiData7 As ToolStripMenuItem
	Private WithEvents cmiData8 As ToolStripMenuItem
    Private WithEvents cmuStop As ContextMenuStrip
    Private WithEvents cmiStop1 As ToolStripMenuItem
    Private WithEvents cmiStop2 As ToolStripMenuItem
    Private WithEvents cmuHandshake As ContextMenuStrip
    Private WithEvents cmiHandshakeNone As ToolStripMenuItem
    Private WithEvents cmiHandshakeRts As ToolStripMenuItem
    Private WithEvents cmiHandshakeXonXoff As ToolStripMenuItem
    Private WithEvents cmiHandshakeBoth As ToolStripMenuItem
    Private WithEvents cmuPort As ContextMenuStrip
    Private WithEvents cmuBaud As ContextMenuStrip
    Private WithEvents cmiBaud110 As ToolStripMenuItem
    Private WithEvents cmiBaud300 As ToolStripMenuItem
    Private WithEvents cmiBaud600 As ToolStripMenuItem
    Private WithEvents cmiBaud1200 As ToolStripMenuItem
    Private WithEvents cmiBaud2400 As ToolStripMenuItem
    Private WithEvents cmiBaud4800 As ToolStripMenuItem
    Private WithEvents cmiBaud9600 As ToolStripMenuItem
    Private WithEvents cmiBaud14400 As ToolStripMenuItem
    Private WithEvents cmiBaud19200 As ToolStripMenuItem
    Private WithEvents cmiBaud28800 As ToolStripMenuItem
    Private WithEvents cmiBaud38400 As ToolStripMenuItem
    Private WithEvents cmiBaud56000 As ToolStripMenuItem
    Private WithEvents cmiBaud57600 As ToolStripMenuItem
    Private WithEvents cmiBaud115200 As ToolStripMenuItem
    Private WithEvents cmiBaud128000 As ToolStripMenuItem
    Private WithEvents cmiBaud256000 As ToolStripMenuItem
    Private WithEvents cmuParity As ContextMenuStrip
    Private WithEvents cmiParityNone As ToolStripMenuItem
    Private WithEvents cmiParityEven As ToolStripMenuItem
    Private WithEvents cmiParityOdd As ToolStripMenuItem
    Private WithEvents cmiParityMark As ToolStripMenuItem
    Private WithEvents cmiParitySpace As ToolStripMenuItem
End Class
