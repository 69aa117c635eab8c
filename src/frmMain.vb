' Main window of a serial terminal. It keeps one ICommunicator, eight Command controls with
' matching label boxes, a packet history list and a resend timer. On load it restores settings
' from settings.ini beside the executable, and on close it writes them back: first the application
' section, then the communicator's own section. The form handles the send, checksum and stop
' events of all eight commands in one place. Each send goes through comm.Write and is logged as
' transmitted; in multi-send mode the timer keeps rewriting the last packet until it is stopped.
Imports System.IO

Public Class frmMain

    Private ReadOnly MessageBoxTitle As String = Application.ProductName & " v" & Application.ProductVersion.Substring(0, Application.ProductVersion.IndexOf("."c, Application.ProductVersion.IndexOf("."c) + 1))

    Private ReadOnly ApplicationDirectory As String = Path.GetDirectoryName(Application.ExecutablePath)
    ''' <summary>
    ''' Read once in frmMain_Load and overwritten on every close, so edits made to the file while
    ''' the app runs are lost.
    ''' </summary>
    Private ReadOnly SettingsPath As String = Path.Combine(ApplicationDirectory, "settings.ini")

    ' General communicator for this terminal app.
    Private comm As ICommunicator
    ''' <summary>
    ''' Replaced by a fresh instance in frmMain_Load before anything reads it.
    ''' </summary>
    Private appSettings As New Settings

    ''' <summary>
    ''' Bytes that tmrResend_Tick rewrites on each tick. SendCommand sets it in multi-send mode and
    ''' StopSending clears it.
    ''' </summary>
    Private resendData() As Byte
#Region " Related UI Properties "

    Private sendMulti As Boolean
    ''' <summary>
    ''' Image 0 of iltSendStatus means repeat and image 1 means once. Turning the mode off stops the
    ''' timer and tells all eight commands to leave their sending state, even if no repeat was
    ''' running.
    ''' </summary>
    Private Property MultiSend() As Boolean
        Get
            Return sendMulti
        End Get
        Set(ByVal value As Boolean)
            sendMulti = value

            If sendMulti Then
                tbnMultiSend.Image = iltSendStatus.Images(0)
                tbnMultiSend.ToolTipText = "Send packet multiple times"
            Else
                tbnMultiSend.Image = iltSendStatus.Images(1)
                tbnMultiSend.ToolTipText = "Send packet once"

                ' Make sure the timer is disabled.
                tmrResend.Enabled = False

                Command1.SendingStopped()
                Command2.SendingStopped()
                Command3.SendingStopped()
                Command4.SendingStopped()
                Command5.SendingStopped()
                Command6.SendingStopped()
                Command7.SendingStopped()
                Command8.SendingStopped()
            End If
        End Set
    End Property

    Private checkMode As Checksum
    ''' <summary>
    ''' Any value other than Complement is shown as straight add, both in the two menu items and on
    ''' the dropdown button.
    ''' </summary>
    Private Property ChecksumMode() As Checksum
        Get
            Return checkMode
        End Get
        Set(ByVal value As Checksum)
            checkMode = value

            If checkMode = Checksum.Complement Then
                tmiComp.Checked = True
                tmiAdd.Checked = False

                tbdCheckMode.Image = tmiComp.Image
                tbdCheckMode.ImageTransparentColor = tmiComp.ImageTransparentColor

                tbdCheckMode.ToolTipText = "Calculate the 2's complement checksum"
            Else
                tmiComp.Checked = False
                tmiAdd.Checked = True

                tbdCheckMode.Image = tmiAdd.Image
                tbdCheckMode.ImageTransparentColor = tmiAdd.ImageTransparentColor

                tbdCheckMode.ToolTipText = "Calculate the straight add checksum"
            End If
        End Set
    End Property

    ''' <summary>
    ''' Parallel arrays built in frmMain_Load: labels(i) names commands(i). LoadToolTips and
    ''' HideComments index both, so the arrays must exist and have the same length before those run.
    ''' </summary>
    Private labels() As TextBox
    Private commands() As Command

#End Region

#Region " Fields "

    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        comm.Disconnect()

        appSettings.MultiSend = Me.MultiSend

        Dim temp As Integer
        ' A blank, non-numeric or non-positive interval is saved as 500. The text box is saved
        ' rather than the timer's Interval, so untried text still wins if it is valid.
        If Integer.TryParse(tbtSendFreq.Text, temp) AndAlso temp > 0 Then
            appSettings.SendInterval = temp
        Else
            appSettings.SendInterval = 500
        End If

        appSettings.Checksum = Me.ChecksumMode
        SaveCommandsToSettings()

        ' The order is fixed: frmMain_Load reads the application section, which returns the
        ' communicator type, and then hands the same reader to the communicator. Its section must
        ' therefore follow directly.
        Using writer As New System.IO.StreamWriter(SettingsPath)
            appSettings.WriteSettings(writer)
            '----------------------------------------
            writer.WriteLine()
            comm.WriteSettings(writer)
            '----------------------------------------
        End Using
    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Create a serial port communicator.
        ' Later we'll check to see if the user has opted
        ' for a different kind of communicator.
        comm = New SerialPortCommunicator()
        ' Re-created here so a missing settings file leaves every setting at its default.
        appSettings = New Settings()

        ' With a file, ReadCommunicatorSettings builds the status panels and hooks the events.
        ' Without one, the Else branch does the same steps inline, so either way they run once.
        If System.IO.File.Exists(SettingsPath) Then
            Using reader As New System.IO.StreamReader(SettingsPath)
                Dim commType As String = appSettings.ReadSettings(reader)
                ReadCommunicatorSettings(reader, commType)
            End Using

            Me.MultiSend = appSettings.MultiSend
            tbtSendFreq.Text = appSettings.SendInterval.ToString()
            ' The timer's Interval only changes in this handler, so calling it applies the
            ' restored interval.
            tbtSendFreq_Click(tbtSendFreq, EventArgs.Empty)

            LoadCommandsFromSettings()

            Me.ChecksumMode = appSettings.Checksum
        Else
            ' Save the last panel.
            Dim lastPanel As ToolStripItem = ssPortInfo.Items(ssPortInfo.Items.Count - 1)

            ' Get the panels from the communicator.
            ssPortInfo.Items.Clear()
            ssPortInfo.Items.AddRange(comm.GetStatusBarPanels())

            ' Add on the last ToolStripItem.
            ssPortInfo.Items.Add(lastPanel)

            ' Hook up the data received/connection state 
            ' change events.
            AddHandler comm.DataReceived, AddressOf CommDataReceived
            AddHandler comm.ConnectedChanged, AddressOf CommConnectedChanged
        End If

        ' Built after the settings are loaded, which writes straight into the named boxes, and
        ' before LoadToolTips, which needs both arrays.
        labels = New TextBox() {txtLabel1, txtLabel2, txtLabel3, txtLabel4, txtLabel5, txtLabel6, txtLabel7, txtLabel8}
        commands = New Command() {Command1, Command2, Command3, Command4, Command5, Command6, Command7, Command8}

        LoadToolTips()

        ' No command can send until CommConnectedChanged reports an open connection.
        For i As Integer = 0 To commands.Length - 1
            commands(i).CanSend = False
        Next
    End Sub

    ''' <summary>
    ''' Copies the eight command boxes and their labels into appSettings.
    ''' </summary>
    Private Sub SaveCommandsToSettings()
        appSettings.Command1 = Command1.CommandText
        appSettings.Command2 = Command2.CommandText
        appSettings.Command3 = Command3.CommandText
        appSettings.Command4 = Command4.CommandText
        appSettings.Command5 = Command5.CommandText
        appSettings.Command6 = Command6.CommandText
        appSettings.Command7 = Command7.CommandText
        appSettings.Command8 = Command8.CommandText

        appSettings.CommandLabel1 = txtLabel1.Text
        appSettings.CommandLabel2 = txtLabel2.Text
        appSettings.CommandLabel3 = txtLabel3.Text
        appSettings.CommandLabel4 = txtLabel4.Text
        appSettings.CommandLabel5 = txtLabel5.Text
        appSettings.CommandLabel6 = txtLabel6.Text
        appSettings.CommandLabel7 = txtLabel7.Text
        appSettings.CommandLabel8 = txtLabel8.Text
    End Sub

    ''' <summary>
    ''' Fills the eight command boxes and their labels from appSettings.
    ''' </summary>
    Private Sub LoadCommandsFromSettings()
        Command1.CommandText = appSettings.Command1
        Command2.CommandText = appSettings.Command2
        Command3.CommandText = appSettings.Command3
        Command4.CommandText = appSettings.Command4
        Command5.CommandText = appSettings.Command5
        Command6.CommandText = appSettings.Command6
        Command7.CommandText = appSettings.Command7
        Command8.CommandText = appSettings.Command8

        txtLabel1.Text = appSettings.CommandLabel1
        txtLabel2.Text = appSettings.CommandLabel2
        txtLabel3.Text = appSettings.CommandLabel3
        txtLabel4.Text = appSettings.CommandLabel4
        txtLabel5.Text = appSettings.CommandLabel5
        txtLabel6.Text = appSettings.CommandLabel6
        txtLabel7.Text = appSettings.CommandLabel7
        txtLabel8.Text = appSettings.CommandLabel8
    End Sub

    ''' <summary>
    ''' Each tick writes the same resendData again and logs it as transmitted. The spacing comes
    ''' from tmrResend.Interval.
    ''' </summary>
    Private Sub tmrResend_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrResend.Tick
        If Not tmrResend.Enabled Then Exit Sub

        If MultiSend Then
            If Not tmrResend.Enabled Then Exit Sub

            comm.Write(resendData)
            sdlHistory.Items.Add(New SerialDataPacket(resendData, DataDirection.Transmit))
        End If
    End Sub

    ''' <summary>
    ''' Returns whatever the communicator read after its own section, which the callers here ignore.
    ''' commType is Nothing when the file has no section after the application's own.
    ''' </summary>
    Private Function ReadCommunicatorSettings(ByVal reader As System.IO.StreamReader, ByVal commType As String) As String
        ' Handlers are removed first so that re-reading a file, as tbnLoad_Click does, does not
        ' attach them twice and log each packet twice.
        If comm IsNot Nothing Then
            RemoveHandler comm.DataReceived, AddressOf CommDataReceived
            RemoveHandler comm.ConnectedChanged, AddressOf CommConnectedChanged
        End If


        ' Only "serial port", in any letter case, is recognised. Any other type string, including
        ' none, keeps the current communicator.
        Select Case LCase(commType)
            Case "serial port"
                If comm Is Nothing OrElse Not (TypeOf (comm) Is SerialPortCommunicator) Then
                    comm = New SerialPortCommunicator()
                End If
        End Select

        ' Reads on from where appSettings.ReadSettings stopped in the same stream.
        Dim nextSetting As String = comm.ReadSettings(reader)

        ' Save the last panel.
        Dim lastPanel As ToolStripItem = ssPortInfo.Items(ssPortInfo.Items.Count - 1)

        ' Get the panels from the communicator.
        ssPortInfo.Items.Clear()
        ssPortInfo.Items.AddRange(comm.GetStatusBarPanels())

        ' Add on the last ToolStripItem.
        ssPortInfo.Items.Add(lastPanel)

        ' Hook up the data received/connection state 
        ' change events.
        AddHandler comm.DataReceived, AddressOf CommDataReceived
        AddHandler comm.ConnectedChanged, AddressOf CommConnectedChanged

        Return nextSetting
    End Function

#End Region

#Region " Communications Methods "

    ''' <summary>
    ''' Runs on every connect or disconnect. It keeps the button text, the status panel and every
    ''' command's CanSend in step with comm.IsConnected.
    ''' </summary>
    Private Sub CommConnectedChanged(ByVal sender As Object, ByVal e As EventArgs)
        If comm.IsConnected Then
            btnOpenPort.Text = "Close Port"
            sslConnected.Text = "Port Open"
            sslConnected.Image = My.Resources.portOpen

            ' When AutoClearLog is set, each new connection starts with an empty history.
            If appSettings.AutoClearLog Then
                sdlHistory.Items.Clear()
            End If

            ' Port configuration is only reachable while the port is closed.
            Me.tbnSerialPort.Enabled = False
        Else
            btnOpenPort.Text = "Open Port"
            sslConnected.Text = "Port Closed"
            sslConnected.Image = My.Resources.portClosed

            Me.tbnSerialPort.Enabled = True
            ' A repeat cannot go on once the port has closed.
            tmrResend.Enabled = False
        End If

        For i As Integer = 0 To commands.Length - 1
            commands(i).CanSend = comm.IsConnected
            ' On disconnect each command also leaves its repeating state, to match the timer being
            ' stopped above.
            If Not comm.IsConnected Then commands(i).SendingStopped()
        Next
    End Sub

    Private Sub CommDataReceived(ByVal sender As System.Object, ByVal e As DataReceivedEventArgs)
        ' The port raises this on its worker thread, so it is handed to the window's thread first.
        If Me.InvokeRequired Then
            ' Re-enters this same method on the window's thread, where InvokeRequired is False and
            ' the packet is added.
            Me.BeginInvoke(New EventHandler(Of DataReceivedEventArgs)(AddressOf CommDataReceived), sender, e)
            Return
        End If

        ' Drops the oldest entry before adding, so received traffic alone never grows the list
        ' past about 10001 items.
        If sdlHistory.Items.Count > 10000 Then
            sdlHistory.Items.RemoveAt(0)
        End If

        sdlHistory.Items.Add(New SerialDataPacket(e.Data, DataDirection.Receive))
    End Sub

    Private Sub CalcChecksum(ByVal sender As System.Object, ByVal e As ChecksumEventArgs) Handles Command1.CalculateChecksum, Command2.CalculateChecksum, Command3.CalculateChecksum, Command4.CalculateChecksum, Command5.CalculateChecksum, Command6.CalculateChecksum, Command7.CalculateChecksum, Command8.CalculateChecksum
        If ChecksumMode = Checksum.Complement Then
            ' Total 500: 500 Mod 256 = 244, so complement gives (256 - 244) Mod 256 = 12. The
            ' outer Mod turns a total of 512 into 0 instead of 256, which would not fit a Byte.
            e.Checksum = CType(((256I - (e.Total Mod 256I)) Mod 256I), Byte)
        Else
            ' Straight add keeps the low byte of the total, so 500 gives 244.
            e.Checksum = CType(e.Total Mod 256I, Byte)
        End If
    End Sub

    Private Sub SendCommand(ByVal sender As System.Object, ByVal e As CommandEventArgs) Handles Command1.SendCommand, Command2.SendCommand, Command3.SendCommand, Command4.SendCommand, Command5.SendCommand, Command6.SendCommand, Command7.SendCommand, Command8.SendCommand
        ' Sends are ignored while disconnected and when the command produced no bytes.
        If Not comm.IsConnected Then
            Exit Sub
        ElseIf e.Data Is Nothing Then
            Exit Sub
        ElseIf e.Data.Length = 0 Then
            Exit Sub
        End If

        ' Any repeat already running is stopped and all eight commands are reset, so only the
        ' newest packet repeats.
        If MultiSend AndAlso (resendData IsNot Nothing OrElse Me.tmrResend.Enabled) Then
            tmrResend.Enabled = False

            Command1.SendingStopped()
            Command2.SendingStopped()
            Command3.SendingStopped()
            Command4.SendingStopped()

            Command5.SendingStopped()
            Command6.SendingStopped()
            Command7.SendingStopped()
            Command8.SendingStopped()
        End If

        ' The packet is sent once at once; the timer only supplies the later repeats.
        comm.Write(e.Data)
        sdlHistory.Items.Add(New SerialDataPacket(e.Data, DataDirection.Transmit))

        If MultiSend Then
            resendData = e.Data
            ' Start uses the timer's current Interval, which is only changed in tbtSendFreq_Click,
            ' also run at start-up for the saved interval.
            tmrResend.Start()
        End If

        ' Tells the sending command whether it has entered the repeating state.
        e.MultiSend = MultiSend
    End Sub

    Private Sub StopSending(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.StopSending, Command2.StopSending, Command3.StopSending, Command4.StopSending, Command5.StopSending, Command6.StopSending, Command7.StopSending, Command8.StopSending
        ' With resendData cleared, the next send in multi-send mode does not reset the other
        ' commands unless the timer is still enabled.
        tmrResend.Stop()
        resendData = Nothing
    End Sub

#End Region

#Region " Port Open/Close "

    Private Sub OpenPort()
        Try
            ' The button and status change through CommConnectedChanged, not here. A failed
            ' connect only shows its message.
            comm.Connect()
        Catch ex As Exception
            MessageBox.Show("Could not connect because:" & Environment.NewLine & _
                            ex.Message, Me.MessageBoxTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub ClosePort()
        comm.Disconnect()
    End Sub

#End Region

#Region " Tool Strip Button Handling "

    Private Sub tmiComp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmiComp.Click
        Me.ChecksumMode = Checksum.Complement
    End Sub

    Private Sub tmiAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmiAdd.Click
        Me.ChecksumMode = Checksum.StraightAdd
    End Sub

    Private Sub tbnMultiSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbnMultiSend.Click
        Me.MultiSend = Not Me.MultiSend
    End Sub

    Private Sub tbtSendFreq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbtSendFreq.Click
        Dim temp As Integer

        ' Text that is invalid or not positive leaves the current Interval unchanged.
        If Integer.TryParse(tbtSendFreq.Text, temp) AndAlso temp > 0 Then
            Me.tmrResend.Interval = temp
        End If
    End Sub

    Private Sub tbnSerialPort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbnSerialPort.Click
        ' The communicator shows its own configuration dialog.
        comm.ShowConfigurationForm()
    End Sub

    Private Sub tbnSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbnSettings.Click
        Dim settingsForm As New frmAppSettings()
        settingsForm.ReadFromSettings(appSettings)

        ' Cancel leaves appSettings untouched. OK re-applies the overlay setting and the tooltips,
        ' because those read appSettings.
        If settingsForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            settingsForm.SaveToSettings(appSettings)
            Me.LoadToolTips()
        End If
    End Sub

    Private Sub tbnAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbnAbout.Click
        Dim aboutForm As New frmAbout
        aboutForm.ShowDialog()
    End Sub

#End Region

#Region " Button Handling "

    Private Sub btnClearWindow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearWindow.Click
        sdlHistory.Items.Clear()
    End Sub

    Private Sub btnOpenPort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenPort.Click
        If comm.IsConnected Then
            ClosePort()
        Else
            OpenPort()
        End If
    End Sub

    Private Sub tbnSaveData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbnSaveData.Click
        sfdSaveStuff.FileName = String.Empty
        sfdSaveStuff.Filter = "Text Files (*.txt)|*.txt|All Files (*.*)|*.*"

        ' The file is written only after the dialog returns OK.
        If sfdSaveStuff.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        Using writer As New System.IO.StreamWriter(sfdSaveStuff.FileName)
            Dim packet As SerialDataPacket
            For index As Integer = 0 To sdlHistory.Items.Count - 1
                packet = sdlHistory.Items(index)

                ' Without time stamps each line still begins with the space before RX or TX.
                If appSettings.DisplayTime Then
                    writer.Write(packet.Time.ToString("yyyy-MM-dd HH:mm:ss.fff"))
                End If

                If packet.Direction = DataDirection.Receive Then
                    writer.Write(" RX: ")
                Else
                    writer.Write(" TX: ")
                End If

                ' Each packet is written as one line of text made from its bytes.
                writer.WriteLine(Utils.GetDataString(packet.Data))
            Next
        End Using
    End Sub

    Private Sub tbnSaveCommands_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbnSaveCommands.Click
        sfdSaveStuff.FileName = String.Empty
        sfdSaveStuff.Filter = "Terminal Command Files (*.tcc)|*.tcc|All Files (*.*)|*.*"

        If sfdSaveStuff.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        ' Copies the current boxes into appSettings first, because WriteCommands writes from
        ' appSettings.
        SaveCommandsToSettings()
        Using writer As New System.IO.StreamWriter(sfdSaveStuff.FileName)
            appSettings.WriteCommands(writer)
            ' The communicator's settings follow the commands, so the file's layout ends the way
            ' settings.ini does.
            comm.WriteSettings(writer)
        End Using
    End Sub

    Private Sub tbnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbnLoad.Click
        ofdLoadCommands.FileName = String.Empty
        If ofdLoadCommands.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        ' Uses the same two-step read as start-up: the application section first, then the
        ' communicator section from the same reader.
        Using reader As New System.IO.StreamReader(ofdLoadCommands.FileName)
            Dim commType As String = appSettings.ReadSettings(reader)
            ReadCommunicatorSettings(reader, commType)
        End Using

        ' Only the commands, labels and tooltips are refreshed from the loaded values. Multi-send,
        ' interval and checksum mode stay as they are on screen.
        LoadCommandsFromSettings()
        LoadToolTips()
    End Sub

#End Region

#Region " Label Handling "

    Private Sub btnCommandLabels_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCommandLabels.Click
        ' Shows the label panel over the command area and puts the cursor in the first box.
        tlpComments.Visible = True
        tlpComments.BringToFront()

        txtLabel1.Focus()
    End Sub

    ''' <summary>
    ''' LostFocus also fires when moving between label boxes. The panel stays open while any label
    ''' box holds focus and hides once focus leaves them all.
    ''' </summary>
    Private Sub HideComments(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel1.LostFocus, txtLabel2.LostFocus, txtLabel3.LostFocus, txtLabel4.LostFocus, txtLabel5.LostFocus, txtLabel6.LostFocus, txtLabel7.LostFocus, txtLabel8.LostFocus
        For i As Integer = 0 To labels.Length - 1
            If labels(i).Focused Then
                Exit Sub
            End If
        Next

        tlpComments.Visible = False
        ' Tooltips are rebuilt so label edits show up on the commands.
        LoadToolTips()
    End Sub

    Private Sub LoadToolTips()
        ' The loop is bounded by labels but also indexes commands, so both arrays must have the
        ' same length. Each command gets the overlay flag and its label text as its name tip.
        For i As Integer = 0 To labels.Length - 1
            commands(i).OverlayLabel = appSettings.OverlayLabels
            commands(i).SetCommandNameTip(labels(i).Text)
        Next
    End Sub

#End Region

End Class
