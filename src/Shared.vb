''' <summary>
''' Declares the checksum modes and the data directions, where TX and RX alias Transmit and Receive.
''' Also formats bytes as spaced two-digit hex, so {10, 255} gives "0A FF".
''' </summary>
Public Enum Checksum
	Complement
	StraightAdd
End Enum
Public Enum DataDirection
	Transmit
	TX = Transmit
	Receive
	RX = Receive
End Enum

Public Class Utils
	Public Shared Function GetDataString(ByVal data() As Byte) As String
		If data Is Nothing OrElse data.Length = 0 Then Return String.Empty

		Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder()
		For i As Integer = 0 To data.Length - 1
			sb.Append(data(i).ToString("X").PadLeft(2, "0"c))
			sb.Append(" "c)
		Next
		Return sb.ToString(0, sb.Length - 1)
	End Function
End Class
