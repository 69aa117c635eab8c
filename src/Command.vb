' A command entry box where typed hex bytes and quoted text are turned into a byte array by
' ParseString. The Send button raises SendCommand with those bytes; if a handler sets MultiSend,
' the button turns into a stop button until it is clicked again or SendingStopped is called. The
' checksum button raises CalculateChecksum and appends the handler's checksum to the text as two
' hex digits. A name label can overlay the box when OverlayLabel is on, and it drops behind while
' the pointer enters it or the box has focus.
Imports System.Text.RegularExpressions

Public Class Command

    Private _showLabel As Boolean

    Public Event StopSending As EventHandler
    Public Event SendCommand As EventHandler(Of CommandEventArgs)
    Public Event CalculateChecksum As EventHandler(Of ChecksumEventArgs)

    Public Property CommandText() As String
        Get
            Return txtCommand.Text
        End Get
        Set(ByVal value As String)
            txtCommand.Text = value
        End Set
    End Property

    Public Property OverlayLabel() As Boolean
        Get
            Return _showLabel
        End Get
        Set(ByVal value As Boolean)
            _showLabel = value
            ' Turning the overlay on does not raise the label; it comes forward only at the next
            ' SetCommandNameTip or when OverTextBox is set to False.
            If Not _showLabel Then
                Me.lblCommandLabel.SendToBack()
            End If
        End Set
    End Property

    Public Property CanSend() As Boolean
        Get
            Return btnSend.Enabled
        End Get
        Set(ByVal value As Boolean)
            btnSend.Enabled = value
        End Set
    End Property

    Private _sending As Boolean
    ''' <summary>
    ''' The lazy quantifier takes the shortest quoted run of at least one character, and the named
    ''' group "string" holds the text between the quotes.
    ''' </summary>
    Private findQuotes As New Regex("""(?<string>[^""]+?)""")

    Private Sub btnSend_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSend.Click

        ' While sending, the button acts as stop: it raises StopSending and then returns itself to
        ' the idle state.
        If _sending Then
            RaiseEvent StopSending(Me, New EventArgs)
            SendingStopped()
        Else
            ' A parse failure gives an empty array, and SendCommand is still raised with it.
            Dim cea As New CommandEventArgs(ParseString(txtCommand.Text.Trim))
            RaiseEvent SendCommand(Me, cea)
            ' The button switches to stop mode only if a handler set MultiSend during the event;
            ' otherwise it stays idle.
            If cea.MultiSend Then
                btnSend.Image = iltButtons.Images("stopsend.bmp")
                ttpButtons.SetToolTip(Me.btnSend, "Stop sending command")
                _sending = True
            End If
        End If

    End Sub

    Private Sub txtCommand_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCommand.KeyDown

        ' Enter follows the Send button's enabled state, so a disabled button also blocks sending
        ' from the keyboard.
        If CanSend Then
            If e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.Return Then
                btnSend_Click(sender, e)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Public so the owner can return the button to idle when repeated sending ends without a
    ''' click.
    ''' </summary>
    Public Sub SendingStopped()

        btnSend.Image = iltButtons.Images("send.bmp")
        ttpButtons.SetToolTip(btnSend, "Send command")
        _sending = False

    End Sub

    Private Sub btnChecksum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChecksum.Click

        Dim sevent As New ChecksumEventArgs(ParseString(txtCommand.Text.Trim))
        ' A text that failed to parse gets no checksum.
        If sevent.Data.Length = 0 AndAlso txtCommand.Text.Trim.Length > 0 Then Return
        RaiseEvent CalculateChecksum(Me, sevent)
        ' For example, a checksum of 10 appends " 0A" after the trimmed text.
        txtCommand.Text = txtCommand.Text.TrimEnd & " " & PadHex(sevent.Checksum)

    End Sub

    Private Function PadHex(ByVal value As Byte) As String

        ' Plain "X" gives one digit for values below 16, so PadLeft makes 10 into "0A".
        Return value.ToString("X").PadLeft(2, "0"c)

    End Function

    Private Function ParseString(ByVal textData As String) As Byte()

        ' Nothing or an empty string yields a zero-length array, not Nothing.
        If String.IsNullOrEmpty(textData) Then Return New Byte(-1) {}

        ' Each quoted run becomes space-separated hex, so "AB" becomes 41 42. The match is rerun
        ' after each Replace, because Replace changes every copy of that quoted text. Empty quotes
        ' are not matched and later fail to parse, as does a character above FF, whose code gives
        ' a longer token.
        Dim m As Match = findQuotes.Match(textData)
        While m.Success
            Dim strText As String = m.Groups("string").Value
            Dim strHex As String = String.Empty
            For x As Integer = 0 To strText.Length - 1
                strHex &= AscW(strText(x)).ToString("X2") & " "
            Next
            strHex = strHex.TrimEnd
            textData = textData.Replace(m.Value, strHex)
            m = findQuotes.Match(textData)
        End While

        ' Only spaces separate tokens, and repeated spaces leave no empty entries.
        Dim strBytes() As String = textData.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        ' The upper bound is one less than the token count, so text of only spaces gives a
        ' zero-length array.
        Dim intBytes(strBytes.Length - 1) As Byte
        For x As Int32 = 0 To strBytes.GetUpperBound(0)
            Try
                ' AllowHexSpecifier takes digits with no "0x" prefix, so "FF" parses to 255, while
                ' "100" overflows Byte and is caught.
                intBytes(x) = Byte.Parse(strBytes(x), Globalization.NumberStyles.AllowHexSpecifier)
            Catch ex As Exception
                Dim sb As New System.Text.StringBuilder
                sb.AppendLine("Could not parse the input string")
                sb.AppendLine(String.Format("Byte {0}({1}) could not be converted", x, strBytes(x)))
                MessageBox.Show(sb.ToString, "Input String Error", MessageBoxButtons.OK)
                ' The first bad token discards every byte parsed so far.
                Return New Byte(-1) {}
            End Try
        Next

        Return intBytes

    End Function

    Public Sub SetCommandNameTip(ByVal name As String)

        ttpButtons.SetToolTip(Me.txtCommand, name)
        Me.lblCommandLabel.Text = name

        ' The label covers the box only when there is a name and OverlayLabel is on.
        If Not String.IsNullOrEmpty(name) AndAlso Me.OverlayLabel Then
            Me.lblCommandLabel.BringToFront()
        Else
            Me.lblCommandLabel.SendToBack()
        End If

    End Sub

    Private _overBox As Boolean
    ''' <summary>
    ''' Setting True drops the label behind the box so it can be used, and setting False raises it
    ''' again only if the overlay is on and the label has text.
    ''' </summary>
    Private Property OverTextBox() As Boolean
        Get
            Return _overBox
        End Get
        Set(ByVal value As Boolean)
            _overBox = value
            If _overBox Then
                lblCommandLabel.SendToBack()
            Else
                If _showLabel AndAlso Not String.IsNullOrEmpty(lblCommandLabel.Text) Then
                    lblCommandLabel.BringToFront()
                End If
            End If
        End Set
    End Property

    Private editing As Boolean

    Private Sub lblCommandLabel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCommandLabel.MouseEnter

        OverTextBox = True

    End Sub

    Private Sub txtCommand_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCommand.LostFocus

        OverTextBox = False

    End Sub

    Private Sub txtCommand_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCommand.MouseLeave

        ' The label stays hidden while the box has focus, so text being typed is not covered.
        If Not txtCommand.Focused Then OverTextBox = False

    End Sub
End Class
