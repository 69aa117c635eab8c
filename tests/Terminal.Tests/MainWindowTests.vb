Imports System.IO
Imports Terminal

''' <summary>
''' The main window's own jobs, none of which needs a port.
''' </summary>
Public Class MainWindowTests

    <Fact>
    Public Sub StartsWithThePortPanelsAndPortClosed()
        RunOnUiThread(Sub()
                          Using window As frmMain = StartMainWindow()
                              ' The status bar has seven panels. Panel 0 holds the port name, 1
                              ' the baud rate, 5 the handshake and 6 the open or closed state.
                              Dim panels = Member(Of StatusStrip)(window, "ssPortInfo").Items.Cast(Of ToolStripItem)().Select(Function(p) p.Text).ToList()
                              Assert.Equal(7, panels.Count)
                              Assert.StartsWith("Port: ", panels(0))
                              Assert.StartsWith("Baud: ", panels(1))
                              Assert.StartsWith("Handshake: ", panels(5))
                              Assert.Equal("Port Closed", panels(6))
                              Assert.True(window.Visible)
                          End Using
                      End Sub)
    End Sub

    <Fact>
    Public Sub ChecksumButtonAppendsTheByteOfTheChosenMode()
        RunOnUiThread(Sub()
                          Using window As frmMain = StartMainWindow()
                              Dim command As Command = Member(Of Command)(window, "Command1")
                              Dim box As TextBox = Member(Of TextBox)(command, "txtCommand")
                              Dim checksum As Button = Member(Of Button)(command, "btnChecksum")

                              ' Worked value: 01 + FF + 10 = 0x110. The default mode appends F0,
                              ' the byte that brings the sum to 0x200, a multiple of 0x100.
                              box.Text = "01 FF 10"
                              checksum.PerformClick()
                              Assert.Equal("01 FF 10 F0", box.Text)

                              ' After switching modes, the single byte 41 appends its own sum of
                              ' 41.
                              Member(Of ToolStripMenuItem)(window, "tmiAdd").PerformClick()
                              box.Text = "41"
                              checksum.PerformClick()
                              Assert.Equal("41 41", box.Text)
                          End Using
                      End Sub)
    End Sub

    <Fact>
    Public Sub TokenThatIsNotOneHexByteShowsTheInputStringError()
        RunOnUiThread(Sub()
                          Using window As frmMain = StartMainWindow()
                              Dim command As Command = Member(Of Command)(window, "Command1")
                              ' Tokens are counted from zero, so "0x41" is byte 1. The message
                              ' quotes the token as written.
                              Member(Of TextBox)(command, "txtCommand").Text = "41 0x41"
                              ' The message box is answered before the click. shown() then gives
                              ' the text it displayed.
                              Dim shown = AnswerMessageBox()
                              Member(Of Button)(command, "btnChecksum").PerformClick()
                              Assert.Contains("Input String Error", shown())
                              Assert.Contains("Byte 1(0x41) could not be converted", shown())

                              ' A quoted character above FF is an input error too.
                              Member(Of TextBox)(command, "txtCommand").Text = """A" & ChrW(&H20AC) & """"
                              shown = AnswerMessageBox()
                              Member(Of Button)(command, "btnChecksum").PerformClick()
                              Assert.Contains("Byte 1(20AC) could not be converted", shown())
                          End Using
                      End Sub)
    End Sub
    <Fact>
    Public Sub ClearWindowEmptiesTheHistory()
        RunOnUiThread(Sub()
                          Using window As frmMain = StartMainWindow()
                              Dim history As SerialDataListBox = Member(Of SerialDataListBox)(window, "sdlHistory")
                              ' Items are added straight to the history list, so no port is
                              ' needed.
                              history.Items.Add(New SerialDataPacket(New Byte() {&H41}, DataDirection.Transmit))
                              history.Items.Add(New SerialDataPacket(New Byte() {&H41}, DataDirection.Receive))
                              Member(Of Button)(window, "btnClearWindow").PerformClick()
                              Assert.Empty(history.Items)
                          End Using
                      End Sub)
    End Sub

    <Fact>
    Public Sub HistoryDrawsEachPacketOnItsLineSelectsOnClickAndScrolls()
        RunOnUiThread(Sub()
                          Using window As frmMain = StartMainWindow()
                              Dim history As SerialDataListBox = Member(Of SerialDataListBox)(window, "sdlHistory")
                              history.Items.Add(New SerialDataPacket(New Byte() {&H41, &H42}, DataDirection.Transmit))
                              history.Items.Add(New SerialDataPacket(New Byte() {&H41, &H42}, DataDirection.Receive))
                              ' Each row is expected to be one font height tall, so row 0 spans 0
                              ' to line and row 1 spans line to 2*line.
                              Dim line As Integer = history.Font.Height

                              Using picture As New Bitmap(history.Width, history.Height)
                                  history.DrawToBitmap(picture, New Rectangle(0, 0, picture.Width, picture.Height))
                                  ' Transmitted rows draw in maroon and received rows in navy.
                                  ' Each band is checked for one colour and, for the first row,
                                  ' for the absence of the other.
                                  Assert.True(HasColour(picture, 0, line, Color.Maroon), "TX line in maroon")
                                  Assert.False(HasColour(picture, 0, line, Color.Navy), "no RX colour on the TX line")
                                  Assert.True(HasColour(picture, line, 2 * line, Color.Navy), "RX line in navy")
                              End Using

                              ' Example: with two rows of height line, y = line + 2 is past row 0
                              ' and inside row 1, so row 1 is selected.
                              CallProtected(history, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, line + 2, 0))
                              Assert.Equal(1, history.SelectedIndex)
                              Assert.Same(history.Items(1), history.SelectedItem)
                              ' y = 3*line + 2 lies below both rows, so IndexAt gives -1 and the
                              ' selection clears.
                              CallProtected(history, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 3 * line + 2, 0))
                              Assert.Equal(-1, history.SelectedIndex)
                              Assert.Null(history.SelectedItem)

                              ' Two short rows fit without scrolling. Thirty more rows of 41 bytes
                              ' each, New Byte(40) being 41 elements, must exceed the client area
                              ' in both directions.
                              Assert.True(history.AutoScrollMinSize.Height <= history.ClientSize.Height)
                              For i As Integer = 1 To 30
                                  history.Items.Add(New SerialDataPacket(New Byte(40) {}, DataDirection.Receive))
                              Next
                              Assert.True(history.AutoScrollMinSize.Height > history.ClientSize.Height, "scrolls down")
                              Assert.True(history.AutoScrollMinSize.Width > history.ClientSize.Width, "scrolls sideways")
                          End Using
                      End Sub)
    End Sub

    <Fact>
    Public Sub RemovingAPacketKeepsTheSelectionOnItsPacket()
        RunOnUiThread(Sub()
                          Using window As frmMain = StartMainWindow()
                              Dim history As SerialDataListBox = Member(Of SerialDataListBox)(window, "sdlHistory")
                              ' Four one-byte packets; the selection starts on the third one,
                              ' index 2.
                              For i As Byte = 0 To 3
                                  history.Items.Add(New SerialDataPacket(New Byte() {i}, DataDirection.Receive))
                              Next
                              Dim chosen As SerialDataPacket = history.Items(2)
                              history.SelectedItem = chosen
                              ' Removing an earlier packet shifts the selection from 2 to 1, and
                              ' it stays on the same packet.
                              history.Items.RemoveAt(0)
                              Assert.Equal(1, history.SelectedIndex)
                              Assert.Same(chosen, history.SelectedItem)
                              ' Removing the selected packet itself clears the selection.
                              history.Items.RemoveAt(1)
                              Assert.Equal(-1, history.SelectedIndex)
                              history.SelectedIndex = 1
                              ' Clear resets the selection and, with no rows left, the scroll
                              ' height to 0.
                              history.Items.Clear()
                              Assert.Equal(-1, history.SelectedIndex)
                              Assert.Equal(0, history.AutoScrollMinSize.Height)
                          End Using
                      End Sub)
    End Sub

    ''' <summary>
    ''' Returns on the first pixel in rows top through bottom - 1 whose ARGB value equals the colour
    ''' exactly. Anti-aliased shades do not count.
    ''' </summary>
    Private Function HasColour(ByVal picture As Bitmap, ByVal top As Integer, ByVal bottom As Integer, ByVal colour As Color) As Boolean
        For y As Integer = top To bottom - 1
            For x As Integer = 0 To picture.Width - 1
                If picture.GetPixel(x, y).ToArgb() = colour.ToArgb() Then Return True
            Next
        Next
        Return False
    End Function

    <Fact>
    Public Sub LeavingTheLabelPanelMakesEachLabelItsCommandsTipAndOverlay()
        RunOnUiThread(Sub()
                          Using window As frmMain = StartMainWindow()
                              ' Overlays are on, so leaving the panel must also set each command's
                              ' overlay label.
                              Member(Of Settings)(window, "appSettings").OverlayLabels = True
                              Dim command As Command = Member(Of Command)(window, "Command1")
                              Dim box As TextBox = Member(Of TextBox)(command, "txtCommand")
                              Dim panel As Control = Member(Of Control)(window, "tlpComments")

                              Member(Of Button)(window, "btnCommandLabels").PerformClick()
                              ' Pump lets the queued focus and visibility changes take effect
                              ' before the panel is checked.
                              Pump()
                              Assert.True(panel.Visible)
                              Member(Of TextBox)(window, "txtLabel1").Text = "Ping"
                              ' Moving focus to a command box is what leaves the label panel and
                              ' applies the labels.
                              box.Focus()
                              Pump()

                              Assert.False(panel.Visible)
                              Assert.Equal("Ping", Member(Of ToolTip)(command, "ttpButtons").GetToolTip(box))
                              Dim label As Label = Member(Of Label)(command, "lblCommandLabel")
                              Assert.Equal("Ping", label.Text)
                              ' Child index 0 puts the overlay label at the front of the command's
                              ' controls, above the text box.
                              Assert.Equal(0, command.Controls.GetChildIndex(label))
                          End Using
                      End Sub)
    End Sub

    <Fact>
    Public Sub SettingsDialogAppliesOnOkAndChangesNothingOnCancel()
        RunOnUiThread(Sub()
                          Using window As frmMain = StartMainWindow()
                              Dim settings As Settings = Member(Of Settings)(window, "appSettings")
                              ' The callback fills the next settings dialog and presses OK. It
                              ' must be registered before the button that opens the dialog.
                              AnswerNext(Function(f) TypeOf f Is frmAppSettings,
                                         Sub(f)
                                             Member(Of CheckBox)(f, "chkDisplayTime").Checked = True
                                             Member(Of CheckBox)(f, "chkOverlay").Checked = True
                                             Member(Of Button)(f, "btnOk").PerformClick()
                                         End Sub)
                              Member(Of ToolStripButton)(window, "tbnSettings").PerformClick()
                              Assert.True(settings.DisplayTime)
                              Assert.True(settings.OverlayLabels)
                              ' AutoClearLog was not touched in the dialog, so it keeps its
                              ' default of off.
                              Assert.False(settings.AutoClearLog)
                              ' Command8 is checked as one of the commands that receive the new
                              ' overlay setting.
                              Assert.True(Member(Of Command)(window, "Command8").OverlayLabel)

                              ' The second dialog changes two boxes and cancels. Neither
                              ' DisplayTime nor AutoClearLog may change.
                              AnswerNext(Function(f) TypeOf f Is frmAppSettings,
                                         Sub(f)
                                             Member(Of CheckBox)(f, "chkDisplayTime").Checked = False
                                             Member(Of CheckBox)(f, "chkAutoClear").Checked = True
                                             Member(Of Button)(f, "btnCancel").PerformClick()
                                         End Sub)
                              Member(Of ToolStripButton)(window, "tbnSettings").PerformClick()
                              Assert.True(settings.DisplayTime)
                              Assert.False(settings.AutoClearLog)
                          End Using
                      End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsTheProductAndVersion()
        RunOnUiThread(Sub()
                          Using window As frmMain = StartMainWindow()
                              Dim shown As String = Nothing
                              AnswerNext(Function(f) TypeOf f Is frmAbout,
                                         Sub(f)
                                             ' The dialog's title and its product label are joined
                                             ' with "|" so one assertion checks both.
                                             shown = f.Text & "|" & Member(Of Label)(f, "lblProductInfo").Text
                                             Member(Of Button)(f, "btnOk").PerformClick()
                                         End Sub)
                              Member(Of ToolStripButton)(window, "tbnAbout").PerformClick()
                              Assert.Equal("About Terminal v1.0.0|Terminal v1.0.0", shown)
                          End Using
                      End Sub)
    End Sub

    <Fact>
    Public Sub ClosingWritesTheSettingsThatTheNextStartReadsBack()
        RunOnUiThread(Sub()
                          Using window As frmMain = StartMainWindow()
                              ' Command2 holds an "=" inside quotes, and its value must come back
                              ' intact from the settings file.
                              Member(Of Command)(window, "Command1").CommandText = "41 42 0D"
                              Member(Of Command)(window, "Command8").CommandText = """AB"""
                              Member(Of Command)(window, "Command2").CommandText = """a=b"" 0D"
                              Member(Of TextBox)(window, "txtLabel1").Text = "Ping"
                              Member(Of ToolStripButton)(window, "tbnMultiSend").PerformClick()
                              Member(Of ToolStripTextBox)(window, "tbtSendFreq").Text = "250"
                              ' tmiAdd picks the straight-add checksum mode, which the next start
                              ' must restore.
                              Member(Of ToolStripMenuItem)(window, "tmiAdd").PerformClick()
                              Dim settings As Settings = Member(Of Settings)(window, "appSettings")
                              settings.DisplayTime = True
                              settings.OverlayLabels = True
                              Dim serial As System.IO.Ports.SerialPort = Port(window)
                              serial.PortName = "/dev/ttyUSB7"
                              serial.BaudRate = 19200
                              serial.Parity = System.IO.Ports.Parity.Even
                              serial.DataBits = 7
                              serial.StopBits = System.IO.Ports.StopBits.Two
                              serial.Handshake = System.IO.Ports.Handshake.XOnXOff
                              ' Closing the window is what writes the settings file checked below.
                              window.Close()
                          End Using
                          Assert.True(File.Exists(SettingsPath))

                          ' keepSettingsFile makes this start read the file the first window
                          ' wrote.
                          Using window As frmMain = StartMainWindow(keepSettingsFile:=True)
                              Assert.Equal("41 42 0D", Member(Of Command)(window, "Command1").CommandText)
                              Assert.Equal("""AB""", Member(Of Command)(window, "Command8").CommandText)
                              Assert.Equal("""a=b"" 0D", Member(Of Command)(window, "Command2").CommandText)
                              Assert.Equal("Ping", Member(Of TextBox)(window, "txtLabel1").Text)
                              Assert.True(Member(Of Boolean)(window, "MultiSend"))
                              Assert.Equal("250", Member(Of ToolStripTextBox)(window, "tbtSendFreq").Text)
                              ' The saved send frequency text also sets the resend timer's
                              ' interval, 250 ms.
                              Assert.Equal(250, Member(Of Timer)(window, "tmrResend").Interval)
                              Assert.Equal(Checksum.StraightAdd, Member(Of Checksum)(window, "ChecksumMode"))
                              Dim settings As Settings = Member(Of Settings)(window, "appSettings")
                              Assert.True(settings.DisplayTime)
                              Assert.True(settings.OverlayLabels)
                              Assert.False(settings.AutoClearLog)
                              Dim serial As System.IO.Ports.SerialPort = Port(window)
                              Assert.Equal("/dev/ttyUSB7", serial.PortName)
                              Assert.Equal(19200, serial.BaudRate)
                              Assert.Equal(System.IO.Ports.Parity.Even, serial.Parity)
                              Assert.Equal(7, serial.DataBits)
                              Assert.Equal(System.IO.Ports.StopBits.Two, serial.StopBits)
                              Assert.Equal(System.IO.Ports.Handshake.XOnXOff, serial.Handshake)
                              ' The restored baud rate also appears on the status bar.
                              Assert.Equal("Baud: 19200", Member(Of StatusStrip)(window, "ssPortInfo").Items(1).Text)
                          End Using
                      End Sub)
    End Sub

End Class
