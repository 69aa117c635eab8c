Imports System.IO
Imports Terminal

''' <summary>
''' The rules of the sectioned settings reader that settings.ini and the command files rest on.
''' </summary>
Public Class SettingsFileTests

    <Fact>
    Public Sub ReaderMatchesHeadersAndKeysInAnyCaseAndStopsAtTheCommunicatorSection()
        ' Each line tests one rule: text before any header, an upper-case header, a value with a
        ' trailing space, keys with no '=', an unknown key, an unparsable number and an invalid
        ' checksum after a valid one.
        Dim contents As String = String.Join(vbCrLf, {
            "stray line before any section",
            "[COMMANDS]",
            "command3=41 ",
            "CommandLabel4",
            "Unknown=1",
            "",
            "[Other Settings]",
            "MultiSend",
            "SendInterval=x",
            "Checksum=StraightAdd",
            "Checksum=bogus",
            "[Serial Port]",
            "Port=/dev/ttyUSB1"})
        Dim settings As New Settings()
        ' These starting values are set so the asserts show that reading overwrote them.
        settings.CommandLabel4 = "old"
        settings.SendInterval = 500
        Using reader As New StreamReader(New MemoryStream(System.Text.Encoding.ASCII.GetBytes(contents)))
            ' ReadSettings returns the lower-cased name of the section it stops at and leaves the
            ' reader on that section's first line.
            Assert.Equal("serial port", settings.ReadSettings(reader))
            Assert.Equal("Port=/dev/ttyUSB1", reader.ReadLine())
        End Using
        ' The trailing space in "41 " is trimmed.
        Assert.Equal("41", settings.Command3)
        Assert.Equal("", settings.CommandLabel4)
        Assert.Equal(0, settings.SendInterval)
        ' The later "bogus" line leaves StraightAdd in place.
        Assert.Equal(Checksum.StraightAdd, settings.Checksum)
    End Sub

    <Fact>
    Public Sub StartReadsAFileWithNoHeaderOrAHeaderWithTrailingSpaces()
        RunOnUiThread(Sub()
                          File.WriteAllText(SettingsPath, "Command1=41" & vbCrLf)
                          ' keepSettingsFile stops StartMainWindow deleting the file just written,
                          ' so a key with no header still loads.
                          Using window As frmMain = StartMainWindow(keepSettingsFile:=True)
                              Assert.Equal(7, Member(Of StatusStrip)(window, "ssPortInfo").Items.Count)
                          End Using
                          ' The header must still match with trailing spaces.
                          File.WriteAllText(SettingsPath, "[Commands]  " & vbCrLf & "Command1=42" & vbCrLf)
                          Using window As frmMain = StartMainWindow(keepSettingsFile:=True)
                              Assert.Equal("42", Member(Of Command)(window, "Command1").CommandText)
                          End Using
                      End Sub)
    End Sub

End Class
