' Declares a byte channel that can connect and disconnect, send bytes and raise DataReceived and
' ConnectedChanged events, contribute status bar items, show a configuration form, and persist
' settings through text streams.
Imports System.Windows.Forms
Imports System.IO

Public Interface ICommunicator
	' data
	Sub Write(ByVal data() As Byte)
	Sub Write(ByVal data() As Byte, ByVal offset As Integer, ByVal count As Integer)
	Event DataReceived As EventHandler(Of DataReceivedEventArgs)

	'methods
	Sub Connect()
	Sub Disconnect()
	ReadOnly Property IsConnected() As Boolean
	Event ConnectedChanged As EventHandler
	Function GetStatusBarPanels() As ToolStripItem()

	Sub ShowConfigurationForm()

	' settings serialization
	Function ReadSettings(ByVal reader As StreamReader) As String
	Sub WriteSettings(ByVal writer As StreamWriter)

End Interface
