Imports System.IO
Imports System.IO.Ports
Imports Terminal

''' <summary>
''' Save Commands and Load Commands carry the command boxes, their labels and the port settings.
''' </summary>
Public Class CommandFileTests

    ''' <summary>
    ''' Each test fills the window with the same values, so the save test and the load test check
    ''' one data set. The doubled quotes make Command7 hold "AB" 0D, quotes included.
    ''' </summary>
    Private Shared Sub FillBoxes(ByVal window As frmMain)
        Member(Of Command)(window, "Command2").CommandText = "01 02 03"
        Member(Of Command)(window, "Command7").CommandText = """AB"" 0D"
        Member(Of TextBox)(window, "txtLabel2").Text = "Count"
        Member(Of TextBox)(window, "txtLabel7").Text = "Hello"
        Port(window).BaudRate = 57600
        Port(window).Handshake = Handshake.RequestToSend
    End Sub

    <Fact>
    Public Sub SaveCommandsWritesTheBoxesAsTheyAreNowAndThePortSettings()
        RunOnUiThread(Sub()
                          Using window As frmMain = StartMainWindow()
                              FillBoxes(window)
                              Dim saved As String = NewFileName(".tcc")
                              AnswerFileDialog(saved)
                              ' The file dialog is answered before the click, so the save runs
                              ' without user input.
                              Member(Of ToolStripButton)(window, "tbnSaveCommands").PerformClick()

                              Dim lines As String() = File.ReadAllLines(saved)
                              ' Only the section header's position is fixed. The other lines are
                              ' checked with Contains, so their order may change.
                              Assert.Equal("[Commands]", lines(0))
                              Assert.Contains("Command2=01 02 03", lines)
                              Assert.Contains("Command7=""AB"" 0D", lines)
                              Assert.Contains("CommandLabel2=Count", lines)
                              Assert.Contains("CommandLabel7=Hello", lines)
                              Assert.Contains("[Serial Port]", lines)
                              Assert.Contains("BaudRate=57600", lines)
                              ' The handshake is written by its enumeration name, not by the
                              ' status bar's short form.
                              Assert.Contains("Handshake=RequestToSend", lines)
                          End Using
                      End Sub)
    End Sub

    <Fact>
    Public Sub LoadCommandsRestoresWhatWasSavedToTheBoxesTipsAndPort()
        RunOnUiThread(Sub()
                          ' The file name is taken outside the first window so the second window,
                          ' on a fresh start, can load what the first one wrote.
                          Dim saved As String = NewFileName(".tcc")
                          Using window As frmMain = StartMainWindow()
                              FillBoxes(window)
                              AnswerFileDialog(saved)
                              Member(Of ToolStripButton)(window, "tbnSaveCommands").PerformClick()
                          End Using

                          ' The second window opens on the loopback port, so this load happens
                          ' while a port is open.
                          Using loopback As New Loopback(), window As frmMain = StartOnLoopback(loopback)
                              ' Loading while the port is open keeps the open port's name.
                              Member(Of Button)(window, "btnOpenPort").PerformClick()
                              ' Command1 is empty in the file. Its "FF" must be wiped, which shows
                              ' loading replaces every box rather than merging.
                              Member(Of Command)(window, "Command1").CommandText = "FF"
                              AnswerFileDialog(saved)
                              Member(Of ToolStripButton)(window, "tbnLoad").PerformClick()

                              Assert.Equal("", Member(Of Command)(window, "Command1").CommandText)
                              Assert.Equal("01 02 03", Member(Of Command)(window, "Command2").CommandText)
                              Dim command As Command = Member(Of Command)(window, "Command7")
                              Assert.Equal("""AB"" 0D", command.CommandText)
                              Assert.Equal("Hello", Member(Of TextBox)(window, "txtLabel7").Text)
                              ' The loaded label also becomes the command box's tooltip.
                              Assert.Equal("Hello", Member(Of ToolTip)(command, "ttpButtons").GetToolTip(Member(Of TextBox)(command, "txtCommand")))
                              ' The port name is kept from the open port, while the baud rate and
                              ' handshake come from the file.
                              Assert.Equal(loopback.PortName, Port(window).PortName)
                              Assert.Equal(57600, Port(window).BaudRate)
                              Assert.Equal(Handshake.RequestToSend, Port(window).Handshake)
                              Dim bar As StatusStrip = Member(Of StatusStrip)(window, "ssPortInfo")
                              Assert.Equal("Baud: 57600", bar.Items(1).Text)
                              ' The status bar shows RequestToSend as "RTS".
                              Assert.Equal("Handshake: RTS", bar.Items(5).Text)
                          End Using
                      End Sub)
    End Sub

End Class
