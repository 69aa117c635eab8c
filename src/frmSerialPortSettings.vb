' Shows a serial port's settings in a dialog and writes them back: ReadPortSettings copies a
' SerialPort's values into the controls, the user edits them, and UpdatePort copies the controls
' onto a SerialPort. Parity is shown and parsed by its enum name, so the parity items must be
' Parity names for the round trip to work.
Imports System.IO.Ports
Public Class frmSerialPortSettings

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        ' update combos
        cmbPort.Items.AddRange(SerialPort.GetPortNames)
    End Sub

    Public Sub ReadPortSettings(ByVal port As SerialPort)
        ' update fields
        If port Is Nothing Then Return
        ' The whole name must match, so "COM1" does not find "COM10".
        Dim index As Integer = cmbPort.FindStringExact(port.PortName)
        If index > 0 Then
            cmbPort.SelectedIndex = index
        ElseIf cmbPort.Items.Count > 0 Then
            cmbPort.SelectedIndex = 0
        End If

        index = cmbBaud.FindString(port.BaudRate.ToString)
        If index > 0 Then
            cmbBaud.SelectedIndex = index
        Else
            cmbBaud.SelectedIndex = 0
        End If

        index = cmbParity.FindString(port.Parity.ToString)
        If index > 0 Then
            cmbParity.SelectedIndex = index
        Else
            cmbParity.SelectedIndex = 0
        End If

        index = cmbData.FindString(port.DataBits.ToString)
        If index > 0 Then
            cmbData.SelectedIndex = index
        Else
            cmbData.SelectedIndex = 0
        End If

        chkDiscard.Checked = port.DiscardNull

        ' Any stop-bit value other than Two, such as OnePointFive, shows as one stop bit, and
        ' UpdatePort then writes One.
        If port.StopBits = StopBits.Two Then
            rdoStop2.Checked = True
        Else
            rdoStop1.Checked = True
        End If

        ' Handshake is a flags value, so RequestToSendXOnXOff ticks both boxes and None ticks
        ' neither.
        chkRts.Checked = ((port.Handshake And Handshake.RequestToSend) <> 0)
        chkXon.Checked = ((port.Handshake And Handshake.XOnXOff) <> 0)
    End Sub

    ''' <summary>
    ''' A combo with no selection leaves that setting on the port unchanged.
    ''' </summary>
    Public Sub UpdatePort(ByVal port As SerialPort)
        If port Is Nothing Then Return

        If cmbPort.SelectedItem IsNot Nothing Then
            port.PortName = cmbPort.SelectedItem.ToString
        End If
        If cmbBaud.SelectedItem IsNot Nothing Then
            port.BaudRate = Int32.Parse(cmbBaud.SelectedItem.ToString)
        End If
        If cmbParity.SelectedItem IsNot Nothing Then
            port.Parity = System.Enum.Parse(GetType(Parity), cmbParity.SelectedItem.ToString)
        End If
        If cmbData.SelectedItem IsNot Nothing Then
            port.DataBits = Int32.Parse(cmbData.SelectedItem.ToString)
        End If
        port.DiscardNull = chkDiscard.Checked
        If rdoStop1.Checked Then
            port.StopBits = StopBits.One
        Else
            port.StopBits = StopBits.Two
        End If

        ' Starting from None and OR-ing in each ticked box means both boxes give
        ' RequestToSendXOnXOff.
        port.Handshake = Handshake.None
        If chkRts.Checked Then
            port.Handshake = port.Handshake Or Handshake.RequestToSend
        End If
        If chkXon.Checked Then
            port.Handshake = port.Handshake Or Handshake.XOnXOff
        End If
    End Sub

    ''' <summary>
    ''' Both buttons only close the form, so settings reach a port only through UpdatePort.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
