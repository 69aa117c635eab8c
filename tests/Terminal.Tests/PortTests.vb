Imports System.IO
Imports System.IO.Ports
Imports Terminal

''' <summary>
''' The jobs that use the port, on the loopback stand-in, which echoes every byte it is sent.
''' </summary>
Public Class PortTests

    ''' <summary>
    ''' Sets a command's text and presses its Send button, as a user would.
    ''' </summary>
    Private Shared Sub SendFrom(ByVal window As frmMain, ByVal commandName As String, ByVal text As String)
        Dim command As Command = Member(Of Command)(window, commandName)
        command.CommandText = text
        Member(Of Button)(command, "btnSend").PerformClick()
    End Sub

    <Fact>
    Public Sub OpenAndClosePortAndAPortThatCannotOpen()
        RunOnUiThread(Sub()
                          Using loopback As New Loopback(), window As frmMain = StartOnLoopback(loopback)
                              Dim button As Button = Member(Of Button)(window, "btnOpenPort")
                              Dim bar As StatusStrip = Member(Of StatusStrip)(window, "ssPortInfo")
                              Dim status As ToolStripStatusLabel = Member(Of ToolStripStatusLabel)(window, "sslConnected")
                              Dim command As Command = Member(Of Command)(window, "Command5")

                              ' Opening the port flips the button text and status panel, enables
                              ' sending, and disables the port settings button.
                              button.PerformClick()
                              Assert.Equal("Close Port", button.Text)
                              Assert.Equal("Port Open", status.Text)
                              Assert.True(command.CanSend)
                              Assert.False(Member(Of ToolStripButton)(window, "tbnSerialPort").Enabled)
                              ' Nor can a port be chosen from the status bar's port menu.
                              CallProtected(bar.Items(0), "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 2, 2, 0))
                              CallProtected(bar.ContextMenuStrip, "OnOpening", New ComponentModel.CancelEventArgs())
                              Assert.All(bar.ContextMenuStrip.Items.Cast(Of ToolStripItem)(), Sub(i) Assert.False(i.Enabled))

                              ' A second press of the same button closes the port and reverses
                              ' each change.
                              button.PerformClick()
                              Assert.Equal("Open Port", button.Text)
                              Assert.Equal("Port Closed", status.Text)
                              Assert.False(command.CanSend)

                              ' Appending "-missing" gives a name with no device behind it, so
                              ' Open fails.
                              Port(window).PortName = loopback.PortName & "-missing"
                              Dim shown = AnswerMessageBox()
                              button.PerformClick()
                              ' The failure is reported in a message box. The button stays on Open
                              ' Port and the port stays closed.
                              Assert.Contains("Could not connect because:", shown())
                              Assert.Equal("Open Port", button.Text)
                              Assert.False(Port(window).IsOpen)
                          End Using
                      End Sub)
    End Sub

    <Fact>
    Public Sub SendWritesHexOrQuotedTextByButtonOrEnterAndNothingWhenEmpty()
        RunOnUiThread(Sub()
                          Using loopback As New Loopback(), window As frmMain = StartOnLoopback(loopback)
                              Member(Of Button)(window, "btnOpenPort").PerformClick()
                              SendFrom(window, "Command1", "41 42 0D")
                              Dim command As Command = Member(Of Command)(window, "Command2")
                              command.CommandText = """AB"" 0D"
                              ' Enter in the command box sends just as the Send button does.
                              CallProtected(Member(Of TextBox)(command, "txtCommand"), "OnKeyDown", New KeyEventArgs(Keys.Enter))
                              ' An empty command writes nothing, so exactly two TX lines are
                              ' expected.
                              SendFrom(window, "Command3", "")
                              ' Quoted "AB" becomes bytes 41 42, so the hex and quoted commands
                              ' log the same line "TX: 41 42 0D".
                              Assert.Equal({"TX: 41 42 0D", "TX: 41 42 0D"}, Packets(window).Where(Function(p) p.StartsWith("TX")))
                          End Using
                      End Sub)
    End Sub

    <Fact>
    Public Sub TheLoopbacksEchoShowsAsReceived()
        RunOnUiThread(Sub()
                          Using loopback As New Loopback(), window As frmMain = StartOnLoopback(loopback)
                              Member(Of Button)(window, "btnOpenPort").PerformClick()
                              SendFrom(window, "Command1", "01 02 03")
                              ' The echo arrives through the port's data event. WaitFor polls
                              ' until it appears, and on failure the message lists every packet
                              ' seen.
                              Assert.True(WaitFor(Function() Packets(window).Contains("RX: 01 02 03")), String.Join(", ", Packets(window)))
                          End Using
                      End Sub)
    End Sub

    <Fact>
    Public Sub RepeatSendRepeatsUntilItsButtonRepeatModeOffOrClosingThePortStopsIt()
        RunOnUiThread(Sub()
                          Using loopback As New Loopback(), window As frmMain = StartOnLoopback(loopback)
                              Dim frequency As ToolStripTextBox = Member(Of ToolStripTextBox)(window, "tbtSendFreq")
                              ' A 100 ms interval lets at least three sends happen well inside the
                              ' 2000 ms wait.
                              frequency.Text = "100"
                              frequency.PerformClick()
                              Member(Of ToolStripButton)(window, "tbnMultiSend").PerformClick()
                              Member(Of Button)(window, "btnOpenPort").PerformClick()
                              Dim command As Command = Member(Of Command)(window, "Command1")
                              Dim sendButton As Button = Member(Of Button)(command, "btnSend")
                              Dim tips As ToolTip = Member(Of ToolTip)(command, "ttpButtons")
                              Dim sent As Func(Of Integer) = Function() Packets(window).Where(Function(p) p.StartsWith("TX")).Count()

                              SendFrom(window, "Command1", "55")
                              Assert.True(WaitFor(Function() sent() >= 3, 2000))
                              ' While repeating, the Send button's tooltip offers to stop, and
                              ' pressing it stops the repeat.
                              Assert.Equal("Stop sending command", tips.GetToolTip(sendButton))
                              sendButton.PerformClick()
                              Assert.Equal("Send command", tips.GetToolTip(sendButton))
                              ' The TX count must not grow during 300 ms of pumping after a stop.
                              Dim stoppedAt As Integer = sent()
                              Pump(300)
                              Assert.Equal(stoppedAt, sent())

                              sendButton.PerformClick()
                              Assert.True(WaitFor(Function() sent() >= stoppedAt + 3, 2000))
                              ' Turning multi-send off also stops a running repeat and restores
                              ' the tooltip.
                              Member(Of ToolStripButton)(window, "tbnMultiSend").PerformClick()
                              Assert.Equal("Send command", tips.GetToolTip(sendButton))
                              stoppedAt = sent()
                              Pump(300)
                              Assert.Equal(stoppedAt, sent())

                              ' Closing the port ends a repeat instead of writing to a closed port.
                              Member(Of ToolStripButton)(window, "tbnMultiSend").PerformClick()
                              sendButton.PerformClick()
                              ' Closing the port ends the repeat instead of writing to a closed
                              ' port.
                              Member(Of Button)(window, "btnOpenPort").PerformClick()
                              Assert.Equal("Send command", tips.GetToolTip(sendButton))
                              stoppedAt = sent()
                              Pump(300)
                              Assert.Equal(stoppedAt, sent())
                          End Using
                      End Sub)
    End Sub

    <Fact>
    Public Sub AutoClearLogClearsTheHistoryWhenThePortOpens()
        RunOnUiThread(Sub()
                          Using loopback As New Loopback(), window As frmMain = StartOnLoopback(loopback)
                              Member(Of Settings)(window, "appSettings").AutoClearLog = True
                              Dim history As SerialDataListBox = Member(Of SerialDataListBox)(window, "sdlHistory")
                              ' The packet must be gone once the port opens with AutoClearLog on.
                              history.Items.Add(New SerialDataPacket(New Byte() {1}, DataDirection.Receive))
                              Member(Of Button)(window, "btnOpenPort").PerformClick()
                              Assert.Empty(history.Items)
                          End Using
                      End Sub)
    End Sub

    <Fact>
    Public Sub SaveDataWritesOneLineAPacketWithItsTimeWhenDisplayTimeIsOn()
        RunOnUiThread(Sub()
                          Using window As frmMain = StartMainWindow()
                              Dim history As SerialDataListBox = Member(Of SerialDataListBox)(window, "sdlHistory")
                              Dim time As New DateTime(2026, 1, 2, 3, 4, 5, 6)
                              ' A fixed time is given so the saved timestamp can be compared
                              ' exactly.
                              history.Items.Add(New SerialDataPacket(New Byte() {&H41, &H42, &HD}, DataDirection.Transmit, time))
                              history.Items.Add(New SerialDataPacket(New Byte() {&HA}, DataDirection.Receive, time))
                              Dim saved As String = NewFileName(".txt")
                              AnswerFileDialog(saved)
                              Member(Of ToolStripButton)(window, "tbnSaveData").PerformClick()
                              ' With DisplayTime off, each line still starts with a space where
                              ' the time would go.
                              Assert.Equal({" TX: 41 42 0D", " RX: 0A"}, File.ReadAllLines(saved))

                              Member(Of Settings)(window, "appSettings").DisplayTime = True
                              saved = NewFileName(".txt")
                              AnswerFileDialog(saved)
                              Member(Of ToolStripButton)(window, "tbnSaveData").PerformClick()
                              ' With DisplayTime on, the time is written as year-month-day and
                              ' hours:minutes:seconds with three-digit milliseconds, so 6 ms
                              ' appears as ".006".
                              Assert.Equal({"2026-01-02 03:04:05.006 TX: 41 42 0D", "2026-01-02 03:04:05.006 RX: 0A"}, File.ReadAllLines(saved))
                          End Using
                      End Sub)
    End Sub

    <Fact>
    Public Sub PortSettingsDialogAppliesOnOkAndChangesNothingOnCancel()
        RunOnUiThread(Sub()
                          Using window As frmMain = StartMainWindow()
                              Dim chosenPort As String = Nothing
                              Dim preselected As String = Nothing
                              ' The port name is set before the dialog opens, so ReadPortSettings
                              ' must preselect it.
                              Port(window).PortName = "/dev/ttyUSB1"
                              AnswerNext(Function(f) TypeOf f Is frmSerialPortSettings,
                                         Sub(f)
                                             Dim ports As ComboBox = Member(Of ComboBox)(f, "cmbPort")
                                             ' The port's own name is chosen, not a longer one listed before it.
                                             ports.Items.Clear()
                                             ' "/dev/ttyUSB10" is listed before, and starts with,
                                             ' the port's own name. A prefix match would pick the
                                             ' wrong entry.
                                             ports.Items.AddRange(New Object() {"/dev/ttyUSB10", "/dev/ttyUSB1"})
                                             DirectCast(f, frmSerialPortSettings).ReadPortSettings(Port(window))
                                             preselected = CStr(ports.SelectedItem)
                                             ports.SelectedIndex = 0
                                             chosenPort = CStr(ports.SelectedItem)
                                             ' The baud item text ends with a space, matching how
                                             ' the combo box lists it.
                                             Member(Of ComboBox)(f, "cmbBaud").SelectedItem = "57600 "
                                             Member(Of ComboBox)(f, "cmbParity").SelectedItem = "Odd"
                                             Member(Of ComboBox)(f, "cmbData").SelectedItem = "7"
                                             Member(Of RadioButton)(f, "rdoStop2").Checked = True
                                             Member(Of CheckBox)(f, "chkRts").Checked = True
                                             ' RTS and Xon together give RequestToSendXOnXOff,
                                             ' shown as "Handshake: Both".
                                             Member(Of CheckBox)(f, "chkXon").Checked = True
                                             Member(Of CheckBox)(f, "chkDiscard").Checked = True
                                             Member(Of Button)(f, "btnOk").PerformClick()
                                         End Sub)
                              Member(Of ToolStripButton)(window, "tbnSerialPort").PerformClick()

                              Assert.Equal("/dev/ttyUSB1", preselected)
                              Dim serial As SerialPort = Port(window)
                              Assert.Equal(chosenPort, serial.PortName)
                              Assert.Equal(57600, serial.BaudRate)
                              Assert.Equal(Parity.Odd, serial.Parity)
                              Assert.Equal(7, serial.DataBits)
                              Assert.Equal(StopBits.Two, serial.StopBits)
                              Assert.Equal(Handshake.RequestToSendXOnXOff, serial.Handshake)
                              ' DiscardNull is read from the port object to confirm the dialog's
                              ' discard box reached it.
                              Assert.True(Member(Of Boolean)(serial, "DiscardNull"))
                              Dim panels = Member(Of StatusStrip)(window, "ssPortInfo").Items.Cast(Of ToolStripItem)().Select(Function(p) p.Text).ToList()
                              Assert.Equal({"Baud: 57600", "Data Bits: 7", "Parity: Odd", "Stop Bits: 2", "Handshake: Both"}, panels.GetRange(1, 5))

                              ' The cancelled dialog changes the baud rate and discard box, and
                              ' neither may reach the port.
                              AnswerNext(Function(f) TypeOf f Is frmSerialPortSettings,
                                         Sub(f)
                                             Member(Of ComboBox)(f, "cmbBaud").SelectedItem = "110 "
                                             Member(Of CheckBox)(f, "chkDiscard").Checked = False
                                             Member(Of Button)(f, "btnCancel").PerformClick()
                                         End Sub)
                              Member(Of ToolStripButton)(window, "tbnSerialPort").PerformClick()
                              Assert.Equal(57600, serial.BaudRate)
                              Assert.True(Member(Of Boolean)(serial, "DiscardNull"))
                          End Using
                      End Sub)
    End Sub

    <Fact>
    Public Sub StatusBarMenusShowThePanelsChoicesAndApplyThem()
        RunOnUiThread(Sub()
                          Using window As frmMain = StartMainWindow()
                              Dim bar As StatusStrip = Member(Of StatusStrip)(window, "ssPortInfo")
                              ' Right-clicks a status panel, opens the menu for that panel, and
                              ' clicks the item with the given text.
                              Dim choose = Sub(panel As Integer, item As String)
                                               CallProtected(bar.Items(panel), "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 2, 2, 0))
                                               Dim menu As ContextMenuStrip = bar.ContextMenuStrip
                                               CallProtected(menu, "OnOpening", New ComponentModel.CancelEventArgs())
                                               menu.Items.Cast(Of ToolStripItem)().First(Function(i) i.Text = item).PerformClick()
                                           End Sub

                              ' Panels 1 to 5 each apply their choice to the port and show it in
                              ' their text.
                              choose(1, "19200")
                              choose(2, "7")
                              choose(3, "Even")
                              choose(4, "2")
                              choose(5, "Xon/Xoff")
                              Dim serial As SerialPort = Port(window)
                              Assert.Equal(19200, serial.BaudRate)
                              Assert.Equal(7, serial.DataBits)
                              Assert.Equal(Parity.Even, serial.Parity)
                              Assert.Equal(StopBits.Two, serial.StopBits)
                              Assert.Equal(Handshake.XOnXOff, serial.Handshake)
                              Assert.Equal({"Baud: 19200", "Data Bits: 7", "Parity: Even", "Stop Bits: 2", "Handshake: Xon/Xoff"},
                                           bar.Items.Cast(Of ToolStripItem)().Skip(1).Take(5).Select(Function(p) p.Text))

                              CallProtected(bar.Items(0), "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 2, 2, 0))
                              CallProtected(bar.ContextMenuStrip, "OnOpening", New ComponentModel.CancelEventArgs())
                              ' The port panel's menu lists exactly the system's port names, in
                              ' the same order.
                              Assert.Equal(SerialPort.GetPortNames(), bar.ContextMenuStrip.Items.Cast(Of ToolStripItem)().Select(Function(i) i.Text))
                              ' Picking a port is checked only when the machine has at least one.
                              If SerialPort.GetPortNames().Length > 0 Then
                                  Dim last As String = SerialPort.GetPortNames().Last()
                                  choose(0, last)
                                  Assert.Equal(last, serial.PortName)
                                  Assert.Equal("Port: " & last, bar.Items(0).Text)
                              End If
                          End Using
                      End Sub)
    End Sub

End Class
