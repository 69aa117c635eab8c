Imports System.ComponentModel
Imports System.IO
Imports System.IO.Ports

Partial Public Class SerialPortCommunicator
	Inherits Component
	Implements ICommunicator

	#Region "Constructor and destructor"

	''' <summary>
	''' This handler is removed again in Dispose before the port is disposed.
	''' </summary>
	Public Sub New()

		'Initialize components
		Me.InitializeComponent()

		'Create serial port
		Me.port = New SerialPort()

		'Add handler to serial port for receiving data
		AddHandler Me.port.DataReceived, AddressOf Me.SerialDataReceived

	End Sub

	Private disposedValue As Boolean = False

	#End Region

	#Region "Communicator implementation"

	''' <summary>
	''' Dispose sets disposedValue, after which every public member that calls this throws.
	''' </summary>
	Private Sub CheckDisposed()
		If Me.disposedValue Then
			Throw New System.ObjectDisposedException("SerialPortCommunicator")
		End If
	End Sub

	Public Overloads Sub Write(ByVal data() As Byte) Implements ICommunicator.Write
		Me.CheckDisposed()

		' If data is Nothing, a NullReferenceException is thrown here, before the port is reached.
		Write(data, 0, data.Length)

	End Sub

	Public Overloads Sub Write(ByVal data() As Byte, ByVal offset As Integer, ByVal count As Integer) Implements ICommunicator.Write
		Me.CheckDisposed()

		'Write data
		Me.port.Write(data, offset, count)
	End Sub

	Private port As SerialPort
	Private appSettings As New Settings()

	Private Sub SerialDataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs)
		' SerialPort raises this event on a worker thread, not the UI thread, so DataReceived
		' handlers must marshal before touching controls. Eof events are ignored.
		If e.EventType = SerialData.Chars Then

			'If serial port is already closed, then exit
			If Not Me.port.IsOpen Then Return

			' Disconnect can close the port on another thread after the check above; BytesToRead
			' and Read then throw, and there is nothing left to read.
			Try
				'Check if there is any data
				If Me.port.BytesToRead = 0 Then Return

				'Read all data into byte array
				Dim data(Me.port.BytesToRead - 1) As Byte
				' Read can return fewer bytes than BytesToRead reported, so the buffer is trimmed to
				' the count actually read. For example, if 10 bytes were reported and 7 read, a 7-byte
				' array is raised.
				Dim dataReceived As Integer = Me.port.Read(data, 0, data.Length)

				'Make sure all data was read
				If dataReceived <> data.Length Then

					'Resize buffer and copy data into it
					Dim buffer(dataReceived - 1) As Byte
					Array.Copy(data, 0, buffer, 0, buffer.Length)
					data = buffer

				End If

				'Raise event with data
				RaiseEvent DataReceived(Me, New DataReceivedEventArgs(data))
			Catch ex As InvalidOperationException
				Return
			End Try

		End If
	End Sub

	Public Event DataReceived As EventHandler(Of DataReceivedEventArgs) Implements ICommunicator.DataReceived

	''' <summary>
	''' ConnectedChanged is raised only if Open succeeds. Open throws if the port is already open or
	''' cannot be opened.
	''' </summary>
	Public Sub Connect() Implements ICommunicator.Connect
		Me.CheckDisposed()

		'Open serial port
		Me.port.Open()

		'Raise connection changed
		Me.OnConnectedChanged()
	End Sub

	Public Sub Disconnect() Implements ICommunicator.Disconnect
		Me.CheckDisposed()

		'Close serial port
		Me.port.Close()

		'Raise connection changed
		Me.OnConnectedChanged()
	End Sub

	ReadOnly Property IsConnected() As Boolean Implements ICommunicator.IsConnected
		Get
			Me.CheckDisposed()

			'Return if serial port is open
			Return Me.port.IsOpen
		End Get
	End Property

	Private Sub OnConnectedChanged()

		'Raise connected changed event
		RaiseEvent ConnectedChanged(Me, EventArgs.Empty)

	End Sub

	Public Event ConnectedChanged As EventHandler Implements ICommunicator.ConnectedChanged

	''' <summary>
	''' Read settings
	''' </summary>
	''' <param name="reader">StreamReader to read settings from</param>
	''' <returns>First line not part of settings or null if end of stream reached</returns>
	Public Function ReadSettings(ByVal reader As StreamReader) As String Implements ICommunicator.ReadSettings

		'Read until no more settings
		While Not reader.EndOfStream

			'Read and trim line
			Dim line As String = reader.ReadLine().Trim()

			'Check if empty line
			If String.IsNullOrEmpty(line) Then

				'Do nothing

			Else

				'If start of new setting, then return it
				If line.StartsWith("[") AndAlso line.EndsWith("]") Then
					Me.UpdatePanels()
					' The header of the next section is returned without its brackets, so
					' "[Terminal]" becomes "Terminal". The panels are refreshed first because this
					' section's settings are complete.
					Return (line.Substring(1, line.Length - 2))
				End If

				'Split into key and value
				Dim split As String() = line.Split("="c)
				If split.Length < 2 Then Continue While 'skip lines without a value
				' Keys are matched without regard to case and unknown keys are skipped. The key
				' names match those written by WriteSettings.
				Dim value As String = split(1)

				'Check key
				Select Case split(0).ToLower()

					Case "port"
						' An open port keeps its name; it cannot be changed until the port closes.
						If Not Me.port.IsOpen Then Me.port.PortName = value
						Exit Select

					Case "baudrate"
						' A value that is not a number keeps the current setting.
						Dim baudRate As Integer
						If Integer.TryParse(value, baudRate) Then Me.port.BaudRate = baudRate
						Exit Select

					Case "parity"
						Try
							' Enum.Parse is case-sensitive and expects the names WriteSettings
							' writes with ToString. A value it cannot parse keeps the current
							' setting.
							Me.port.Parity = CType([Enum].Parse(GetType(Parity), value), Parity)
						Catch err As Exception
							'Do nothing, keep current value
						End Try
						Exit Select

					Case "databits"
						Dim dataBits As Integer
						If Integer.TryParse(value, dataBits) Then Me.port.DataBits = dataBits
						Exit Select

					Case "stopbits"
						Try
							Me.port.StopBits = CType([Enum].Parse(GetType(StopBits), value), StopBits)
						Catch err As Exception
							'Do nothing, keep current value
						End Try
						Exit Select

					Case "handshake"
						Try
							Me.port.Handshake = CType([Enum].Parse(GetType(Handshake), value), Handshake)
						Catch err As Exception
							'Do nothing, keep current value
						End Try
						Exit Select

				End Select

			End If

		End While

		'Update status bar panels
		Me.UpdatePanels()

		'No more settings found
		Return (Nothing)
	End Function

	''' <summary>
	''' The section header and key names here must stay in step with the keys ReadSettings
	''' recognises.
	''' </summary>
	Public Sub WriteSettings(ByVal writer As StreamWriter) Implements ICommunicator.WriteSettings

		'Write section header
		writer.WriteLine("[Serial Port]")

		'Write settings
		writer.Write("Port=") : writer.WriteLine(Me.port.PortName)
		writer.Write("BaudRate=") : writer.WriteLine(Me.port.BaudRate)
		writer.Write("Parity=") : writer.WriteLine(Me.port.Parity.ToString())
		writer.Write("DataBits=") : writer.WriteLine(Me.port.DataBits)
		writer.Write("StopBits=") : writer.WriteLine(Me.port.StopBits.ToString())
		writer.Write("Handshake=") : writer.WriteLine(Me.port.Handshake.ToString())
	End Sub

	''' <summary>
	''' The panels are created once, on first call, and the same instances are returned after that.
	''' Their order is port, baud, data, parity, stop, handshake.
	''' </summary>
	Public Function GetStatusBarPanels() As ToolStripItem() Implements ICommunicator.GetStatusBarPanels

		'Make sure status bar panels are created
		If Me.sslPort Is Nothing Then Me.CreatePanels()

		'Return status bar panels
		Dim panels(5) As ToolStripItem
		panels(0) = Me.sslPort
		panels(1) = Me.sslBaud
		panels(2) = Me.sslData
		panels(3) = Me.sslParity
		panels(4) = Me.sslStop
		panels(5) = Me.sslHandshake

		Return (panels)
	End Function

	''' <summary>
	''' If the dialog is cancelled, the port and the panels are left unchanged.
	''' </summary>
	Public Sub ShowConfigurationForm() Implements ICommunicator.ShowConfigurationForm
		'Create configuration form
		Using form As New frmSerialPortSettings()

			'Copy settings from port to configuration form
			form.ReadPortSettings(Me.port)

			'Display configuration form
			If form.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Return

			'Copy settings from configuration form to port
			form.UpdatePort(Me.port)
		End Using

		'Update status bar panels
		Me.UpdatePanels()
	End Sub

	Private Sub CreatePanels()

		'Port name panel
		Me.sslPort = New ToolStripStatusLabel()
		' AutoSize is off so each panel keeps its fixed width as its text changes.
		Me.sslPort.AutoSize = False
		Me.sslPort.BorderSides = ToolStripStatusLabelBorderSides.Right
		Me.sslPort.Size = New System.Drawing.Size(75, 17)
		Me.sslPort.TextAlign = System.Drawing.ContentAlignment.MiddleLeft

		'Baud rate panel
		Me.sslBaud = New ToolStripStatusLabel()
		Me.sslBaud.AutoSize = False
		Me.sslBaud.BorderSides = ToolStripStatusLabelBorderSides.Right
		Me.sslBaud.Size = New System.Drawing.Size(80, 17)
		Me.sslBaud.TextAlign = System.Drawing.ContentAlignment.MiddleLeft

		'Data panel
		Me.sslData = New ToolStripStatusLabel()
		Me.sslData.AutoSize = False
		Me.sslData.BorderSides = ToolStripStatusLabelBorderSides.Right
		Me.sslData.Size = New System.Drawing.Size(70, 17)
		Me.sslData.TextAlign = System.Drawing.ContentAlignment.MiddleLeft

		'Parity panel
		Me.sslParity = New ToolStripStatusLabel()
		Me.sslParity.AutoSize = False
		Me.sslParity.BorderSides = ToolStripStatusLabelBorderSides.Right
		Me.sslParity.Size = New System.Drawing.Size(80, 17)
		Me.sslParity.TextAlign = System.Drawing.ContentAlignment.MiddleLeft

		'Stop bits panel
		Me.sslStop = New ToolStripStatusLabel()
		Me.sslStop.AutoSize = False
		Me.sslStop.BorderSides = ToolStripStatusLabelBorderSides.Right
		Me.sslStop.Size = New System.Drawing.Size(70, 17)
		Me.sslStop.TextAlign = System.Drawing.ContentAlignment.MiddleLeft

		'Handshake panel
		Me.sslHandshake = New ToolStripStatusLabel()
		Me.sslHandshake.AutoSize = False
		Me.sslHandshake.BorderSides = ToolStripStatusLabelBorderSides.Right
		Me.sslHandshake.Size = New System.Drawing.Size(120, 17)
		Me.sslHandshake.TextAlign = System.Drawing.ContentAlignment.MiddleLeft

		'Add mouse down handlers
		AddHandler Me.sslPort.MouseDown, AddressOf Me.StatusBarMouseDown
		AddHandler Me.sslBaud.MouseDown, AddressOf Me.StatusBarMouseDown
		AddHandler Me.sslData.MouseDown, AddressOf Me.StatusBarMouseDown
		AddHandler Me.sslParity.MouseDown, AddressOf Me.StatusBarMouseDown
		AddHandler Me.sslStop.MouseDown, AddressOf Me.StatusBarMouseDown
		AddHandler Me.sslHandshake.MouseDown, AddressOf Me.StatusBarMouseDown

		'Set labels
		Me.UpdatePanels()
	End Sub

	''' <summary>
	''' This can run from ReadSettings before any panels exist. Only sslPort is checked because
	''' CreatePanels creates all six together.
	''' </summary>
	Private Sub UpdatePanels()
		If Me.port Is Nothing Then Return
		If Me.sslPort Is Nothing Then Return

		Me.sslPort.Text = ("Port: " & Me.port.PortName)
		Me.sslBaud.Text = ("Baud: " & Me.port.BaudRate.ToString())
		Me.sslParity.Text = ("Parity: " & Me.port.Parity.ToString())
		Me.sslData.Text = ("Data Bits: " & Me.port.DataBits.ToString())

		'if stop bits is one
		If Me.port.StopBits = StopBits.One Then
			Me.sslStop.Text = "Stop Bits: 1"
		Else
			Me.sslStop.Text = "Stop Bits: 2"
		End If

		Select Case Me.port.Handshake
			Case Handshake.None : Me.sslHandshake.Text = "Handshake: None"
			Case Handshake.XOnXOff : Me.sslHandshake.Text = "Handshake: Xon/Xoff"
			Case Handshake.RequestToSend : Me.sslHandshake.Text = "Handshake: RTS"
			Case Handshake.RequestToSendXOnXOff : Me.sslHandshake.Text = "Handshake: Both"
		End Select
	End Sub

	''' <summary>
	''' The menu is set on the owning status strip, not on the label. Swapping it on mouse down
	''' makes the right-click show the menu of the label that was pressed. It stays set until
	''' another of these labels is pressed.
	''' </summary>
	Private Sub StatusBarMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
		If sender Is Me.sslBaud Then
			Me.sslBaud.Owner.ContextMenuStrip = Me.cmuBaud
		ElseIf sender Is Me.sslData Then
			Me.sslData.Owner.ContextMenuStrip = Me.cmuData
		ElseIf sender Is Me.sslHandshake Then
			Me.sslHandshake.Owner.ContextMenuStrip = Me.cmuHandshake
		ElseIf sender Is Me.sslParity Then
			Me.sslParity.Owner.ContextMenuStrip = Me.cmuParity
		ElseIf sender Is Me.sslPort Then
			Me.sslPort.Owner.ContextMenuStrip = Me.cmuPort
		ElseIf sender Is Me.sslStop Then
			Me.sslStop.Owner.ContextMenuStrip = Me.cmuStop
		End If
	End Sub

	Private sslPort As ToolStripStatusLabel
	Private sslBaud As ToolStripStatusLabel
	Private sslParity As ToolStripStatusLabel
	Private sslData As ToolStripStatusLabel
	Private sslStop As ToolStripStatusLabel
	Private sslHandshake As ToolStripStatusLabel

	Private Sub Select_Baud_Rate(ByVal sender As Object, ByVal e As EventArgs) Handles cmiBaud110.Click, cmiBaud1200.Click, cmiBaud115200.Click, cmiBaud128000.Click, cmiBaud14400.Click, cmiBaud19200.Click, cmiBaud2400.Click, cmiBaud256000.Click, cmiBaud28800.Click, cmiBaud300.Click, cmiBaud38400.Click, cmiBaud4800.Click, cmiBaud56000.Click, cmiBaud57600.Click, cmiBaud600.Click, cmiBaud9600.Click
		Dim item As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
		' The baud rate is taken from the item text, so each item's Text must stay a plain
		' integer.
		Me.port.BaudRate = Int32.Parse(item.Text)
		Me.UpdatePanels()
	End Sub

	Private Sub Select_Parity(ByVal sender As Object, ByVal e As EventArgs) Handles cmiParityEven.Click, cmiParityMark.Click, cmiParityNone.Click, cmiParityOdd.Click, cmiParitySpace.Click
		Dim item As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
		' Item texts must match the Parity enum names exactly, including case.
		Me.port.Parity = CType([Enum].Parse(GetType(Parity), item.Text), Parity)
		Me.UpdatePanels()
	End Sub

	Private Sub Select_Data(ByVal sender As Object, ByVal e As EventArgs) Handles cmiData5.Click, cmiData6.Click, cmiData7.Click, cmiData8.Click
		Dim item As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
		' The item text gives the data bits, from 5 to 8.
		Me.port.DataBits = Int32.Parse(item.Text)
		Me.UpdatePanels()
	End Sub

	Private Sub Select_Stop(ByVal sender As Object, ByVal e As EventArgs) Handles cmiStop1.Click, cmiStop2.Click
		If sender Is Me.cmiStop1 Then
			Me.port.StopBits = StopBits.One
		Else
			Me.port.StopBits = StopBits.Two
		End If
		Me.UpdatePanels()
	End Sub

	Private Sub Select_Handshake(ByVal sender As Object, ByVal e As EventArgs) Handles cmiHandshakeBoth.Click, cmiHandshakeNone.Click, cmiHandshakeRts.Click, cmiHandshakeXonXoff.Click
		If sender Is Me.cmiHandshakeNone Then
			Me.port.Handshake = Handshake.None
		ElseIf sender Is Me.cmiHandshakeRts Then
			Me.port.Handshake = Handshake.RequestToSend
		ElseIf sender Is Me.cmiHandshakeXonXoff Then
			Me.port.Handshake = Handshake.XOnXOff
		Else
			' Any item other than the first three, which is cmiHandshakeBoth, sets both RTS and
			' Xon/Xoff.
			Me.port.Handshake = Handshake.RequestToSendXOnXOff
		End If
		Me.UpdatePanels()
	End Sub

	''' <summary>
	''' The list is rebuilt on every opening so it shows the ports present now. Click handlers are
	''' detached before Clear so the old items are not left referencing this component.
	''' </summary>
	Private Sub cmuPort_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmuPort.Opening
		'Remove any current port items
		For i As Integer = 0 To Me.cmuPort.Items.Count - 1
			RemoveHandler Me.cmuPort.Items.Item(i).Click, AddressOf Me.cmiPortClick
		Next
		Me.cmuPort.Items.Clear()

		'Add names of serial ports
		Dim ports() As String = SerialPort.GetPortNames()
		For Each item As String In ports
			Dim portItem As New ToolStripMenuItem(item)
			' As in the port settings, the port cannot be changed while it is open.
			portItem.Enabled = Not Me.port.IsOpen
			AddHandler portItem.Click, AddressOf Me.cmiPortClick
			Me.cmuPort.Items.Add(portItem)
		Next
	End Sub

	Private Sub cmiPortClick(ByVal sender As Object, ByVal e As EventArgs)
		Dim item As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
		Me.port.PortName = item.Text
		Me.UpdatePanels()
	End Sub

	#End Region
End Class
