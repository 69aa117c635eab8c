' Holds eight send commands with their labels, plus sending, checksum and log options, and saves
' them as text made of "[Section]" header lines and "Key=Value" lines. Every backing field is
' Shared, so all Settings instances read and write the same values. WriteSettings writes a
' [Commands] block and then an [Other Settings] block. ReadSettings walks the stream and hands
' each known section to ReadCommands or ReadOtherSettings; each of those reads up to the next
' header and returns its title, so the loop can dispatch again.
Imports System.IO

<Serializable()> _
Public Class Settings
	Private Shared cmd1 As String
	Private Shared cmd2 As String
	Private Shared cmd3 As String
	Private Shared cmd4 As String
	Private Shared cmd5 As String
	Private Shared cmd6 As String
	Private Shared cmd7 As String
	Private Shared cmd8 As String
	Private Shared cmdLbl1 As String
	Private Shared cmdLbl2 As String
	Private Shared cmdLbl3 As String
	Private Shared cmdLbl4 As String
	Private Shared cmdLbl5 As String
	Private Shared cmdLbl6 As String
	Private Shared cmdLbl7 As String
	Private Shared cmdLbl8 As String
	Private Shared _multiSend As Boolean
	Private Shared interval As Integer
	''' <summary>
	''' Until it is read or set, this holds the enum's zero value, Complement.
	''' </summary>
	Private Shared checkMode As Checksum
	Private Shared _autoClearLog As Boolean
	Private Shared _displayTime As Boolean
	Private Shared _overlay As Boolean

	Public Property Command1() As String
		Get
			Return cmd1
		End Get
		Set(ByVal value As String)
			cmd1 = value
		End Set
	End Property
	Public Property Command2() As String
		Get
			Return cmd2
		End Get
		Set(ByVal value As String)
			cmd2 = value
		End Set
	End Property
	Public Property Command3() As String
		Get
			Return cmd3
		End Get
		Set(ByVal value As String)
			cmd3 = value
		End Set
	End Property
	Public Property Command4() As String
		Get
			Return cmd4
		End Get
		Set(ByVal value As String)
			cmd4 = value
		End Set
	End Property
	Public Property Command5() As String
		Get
			Return cmd5
		End Get
		Set(ByVal value As String)
			cmd5 = value
		End Set
	End Property
	Public Property Command6() As String
		Get
			Return cmd6
		End Get
		Set(ByVal value As String)
			cmd6 = value
		End Set
	End Property
	Public Property Command7() As String
		Get
			Return cmd7
		End Get
		Set(ByVal value As String)
			cmd7 = value
		End Set
	End Property
	Public Property Command8() As String
		Get
			Return cmd8
		End Get
		Set(ByVal value As String)
			cmd8 = value
		End Set
	End Property
	Public Property CommandLabel1() As String
		Get
			Return cmdLbl1
		End Get
		Set(ByVal value As String)
			cmdLbl1 = value
		End Set
	End Property
	Public Property CommandLabel2() As String
		Get
			Return cmdLbl2
		End Get
		Set(ByVal value As String)
			cmdLbl2 = value
		End Set
	End Property
	Public Property CommandLabel3() As String
		Get
			Return cmdLbl3
		End Get
		Set(ByVal value As String)
			cmdLbl3 = value
		End Set
	End Property
	Public Property CommandLabel4() As String
		Get
			Return cmdLbl4
		End Get
		Set(ByVal value As String)
			cmdLbl4 = value
		End Set
	End Property
	Public Property CommandLabel5() As String
		Get
			Return cmdLbl5
		End Get
		Set(ByVal value As String)
			cmdLbl5 = value
		End Set
	End Property
	Public Property CommandLabel6() As String
		Get
			Return cmdLbl6
		End Get
		Set(ByVal value As String)
			cmdLbl6 = value
		End Set
	End Property
	Public Property CommandLabel7() As String
		Get
			Return cmdLbl7
		End Get
		Set(ByVal value As String)
			cmdLbl7 = value
		End Set
	End Property
	Public Property CommandLabel8() As String
		Get
			Return cmdLbl8
		End Get
		Set(ByVal value As String)
			cmdLbl8 = value
		End Set
	End Property
	Public Property MultiSend() As Boolean
		Get
			Return _multiSend
		End Get
		Set(ByVal value As Boolean)
			_multiSend = value
		End Set
	End Property
	Public Property SendInterval() As Integer
		Get
			Return interval
		End Get
		Set(ByVal value As Integer)
			interval = value
		End Set
	End Property
	Public Property Checksum() As Checksum
		Get
			Return checkMode
		End Get
		Set(ByVal value As Checksum)
			checkMode = value
		End Set
	End Property

	Public Property AutoClearLog() As Boolean
		Get
			Return _autoClearLog
		End Get
		Set(ByVal value As Boolean)
			_autoClearLog = value
		End Set
	End Property
	Public Property DisplayTime() As Boolean
		Get
			Return _displayTime
		End Get
		Set(ByVal value As Boolean)
			_displayTime = value
		End Set
	End Property
	Public Property OverlayLabels() As Boolean
		Get
			Return _overlay
		End Get
		Set(ByVal value As Boolean)
			_overlay = value
		End Set
	End Property

	''' <summary>
	''' Reads settings from file
	''' </summary>
	''' <returns>Returns next section title if read was terminated by encountering new section</returns>
	Public Function ReadSettings(ByVal reader As StreamReader) As String
		' Starts as Nothing, so the inner loop first skips any lines before the first
		' bracketed header; with no header at all, the stream ends and Nothing is returned.
		Dim section As String 'current section
		Dim s As String
		While Not reader.EndOfStream
			While String.IsNullOrEmpty(section) AndAlso Not reader.EndOfStream
				s = reader.ReadLine().Trim()
				' For example, "[Commands]" gives Substring(1, 8), which is "commands"; "[]" gives
				' an empty title, so skipping continues.
				If s.StartsWith("[") AndAlso s.EndsWith("]") Then
					section = s.Substring(1, s.Length - 2).ToLower() 'remember section
				End If
			End While
			' If the stream ends before any header is found, section is still Nothing, falls to
			' Case Else and is returned as Nothing.
			Select Case section
				Case "commands"
					section = ReadCommands(reader)
					' Section readers return the header in its original case, so it is lowercased
					' here to match the Case labels; Nothing means the stream ended, which also
					' ends the outer loop.
					If section IsNot Nothing Then section = section.ToLower()
				Case "other settings"
					section = ReadOtherSettings(reader)
					If section IsNot Nothing Then section = section.ToLower()
				Case Else
					' For an unknown section, the lowercased title goes back to the caller, and
					' the reader sits just past that header.
					Return section
			End Select
		End While
		Return Nothing
	End Function
	Public Sub WriteSettings(ByVal writer As StreamWriter)
		WriteCommands(writer)
		' Both section readers skip this blank line, so the output reads back through
		' ReadSettings.
		writer.WriteLine()
		WriteOtherSettings(writer)
	End Sub

	''' <summary>
	''' Keys match case-insensitively but are not trimmed, so "Command1 =x" matches no key and is
	''' ignored. The header that stops reading is returned without brackets, and Nothing is returned
	''' at end of stream.
	''' </summary>
	Public Function ReadCommands(ByVal reader As StreamReader) As String
		Dim s As String
		While Not reader.EndOfStream
			s = reader.ReadLine().Trim()
			If String.IsNullOrEmpty(s) Then Continue While 'skip empty lines
			If s.StartsWith("[") AndAlso s.EndsWith("]") Then Return s.Substring(1, s.Length - 2)
			' Only the first "=" splits, so a value may hold "=" itself.
			Dim values() As String = s.Split(New Char() {"="c}, 2)
			If values.Length >= 2 Then
				s = values(1)
			Else
				' A line with no "=" yields an empty value; a bare line such as "Command3"
				' therefore clears that command to an empty string.
				s = String.Empty
			End If
			Select Case values(0).ToLower()
				Case "command1"
					Command1 = s
				Case "command2"
					Command2 = s
				Case "command3"
					Command3 = s
				Case "command4"
					Command4 = s
				Case "command5"
					Command5 = s
				Case "command6"
					Command6 = s
				Case "command7"
					Command7 = s
				Case "command8"
					Command8 = s
				Case "commandlabel1"
					CommandLabel1 = s
				Case "commandlabel2"
					CommandLabel2 = s
				Case "commandlabel3"
					CommandLabel3 = s
				Case "commandlabel4"
					CommandLabel4 = s
				Case "commandlabel5"
					CommandLabel5 = s
				Case "commandlabel6"
					CommandLabel6 = s
				Case "commandlabel7"
					CommandLabel7 = s
				Case "commandlabel8"
					CommandLabel8 = s
			End Select
		End While
		Return Nothing
	End Function
	Public Sub WriteCommands(ByVal writer As StreamWriter)
		writer.WriteLine("[Commands]")
		' A command still Nothing is written as "Command1=" with nothing after it, and it reads
		' back as an empty string.
		writer.Write("Command1=")
		writer.WriteLine(Command1)
		writer.Write("Command2=")
		writer.WriteLine(Command2)
		writer.Write("Command3=")
		writer.WriteLine(Command3)
		writer.Write("Command4=")
		writer.WriteLine(Command4)
		writer.Write("Command5=")
		writer.WriteLine(Command5)
		writer.Write("Command6=")
		writer.WriteLine(Command6)
		writer.Write("Command7=")
		writer.WriteLine(Command7)
		writer.Write("Command8=")
		writer.WriteLine(Command8)

		writer.Write("CommandLabel1=")
		writer.WriteLine(CommandLabel1)
		writer.Write("CommandLabel2=")
		writer.WriteLine(CommandLabel2)
		writer.Write("CommandLabel3=")
		writer.WriteLine(CommandLabel3)
		writer.Write("CommandLabel4=")
		writer.WriteLine(CommandLabel4)
		writer.Write("CommandLabel5=")
		writer.WriteLine(CommandLabel5)
		writer.Write("CommandLabel6=")
		writer.WriteLine(CommandLabel6)
		writer.Write("CommandLabel7=")
		writer.WriteLine(CommandLabel7)
		writer.Write("CommandLabel8=")
		writer.WriteLine(CommandLabel8)
	End Sub
	Private Function ReadOtherSettings(ByVal reader As StreamReader) As String
		Dim s As String
		While Not reader.EndOfStream
			s = reader.ReadLine().Trim()
			If String.IsNullOrEmpty(s) Then Continue While 'skip empty lines
			If s.StartsWith("[") AndAlso s.EndsWith("]") Then Return s.Substring(1, s.Length - 2)
			' Unlike ReadCommands, this splits on every "=", so "SendInterval=5=6" reads only "5".
			Dim values() As String = s.Split("="c)
			If values.Length < 2 Then Continue While 'skip lines without a value
			s = values(1)
			Select Case values(0).ToLower()
				Case "multisend"
					' A property passed ByRef is copied in and written back, and TryParse outputs
					' False or 0 on failure. An unparseable value such as "yes" therefore resets
					' MultiSend to False, and a bad SendInterval becomes 0.
					Boolean.TryParse(s, MultiSend)
				Case "sendinterval"
					Integer.TryParse(s, SendInterval)
				Case "checksum"
					' Enum.Parse accepts a member name in exact case ("StraightAdd") or a numeric
					' string ("1"); other text throws, and the empty Catch keeps the current
					' Checksum.
					Try : Checksum = [Enum].Parse(GetType(Checksum), s) : Catch ex As Exception : End Try
				Case "autoclearlog"
					Boolean.TryParse(s, AutoClearLog)
				Case "displaytime"
					Boolean.TryParse(s, DisplayTime)
				Case "overlay"
					Boolean.TryParse(s, OverlayLabels)
			End Select
		End While
		Return Nothing
	End Function
	''' <summary>
	''' Booleans are written as True or False and the checksum as its member name, which is what the
	''' reader parses; OverlayLabels is stored under the key Overlay.
	''' </summary>
	Private Sub WriteOtherSettings(ByVal writer As StreamWriter)
		writer.WriteLine("[Other Settings]")
		writer.Write("MultiSend=")
		writer.WriteLine(MultiSend)
		writer.Write("SendInterval=")
		writer.WriteLine(SendInterval)
		writer.Write("Checksum=")
		writer.WriteLine(Checksum.ToString())

		writer.Write("AutoClearLog=")
		writer.WriteLine(AutoClearLog)
		writer.Write("DisplayTime=")
		writer.WriteLine(DisplayTime)
		writer.Write("Overlay=")
		writer.WriteLine(OverlayLabels)

	End Sub
End Class
