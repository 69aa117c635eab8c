Imports System.IO
Imports Terminal

''' <summary>
''' The rules of the sectioned settings reader that settings.ini and the command files rest on.
''' </summary>
Public Class SettingsFileTests

    <Fact>
    Public Sub ReaderMatchesHeadersAndKeysInAnyCaseAndStopsAtTheCommunicatorSection()
        Dim contents As String = String.Join(vbCrLf, {
            "stray line before any section",
            "[COMMANDS]",
            "command3=41 ",
            "CommandLabel4",
            "Unknown=1",
            "",
            "[Other Settings]",
            "SendInterval=x",
            "Checksum=StraightAdd",
            "Checksum=bogus",
            "[Serial Port]",
            "Port=/dev/ttyUSB1"})
        Dim settings As New Settings()
        settings.CommandLabel4 = "old"
        settings.SendInterval = 500
        Using reader As New StreamReader(New MemoryStream(System.Text.Encoding.ASCII.GetBytes(contents)))
            Assert.Equal("serial port", settings.ReadSettings(reader))
            Assert.Equal("Port=/dev/ttyUSB1", reader.ReadLine())
        End Using
        Assert.Equal("41", settings.Command3)
        Assert.Equal("", settings.CommandLabel4)
        Assert.Equal(0, settings.SendInterval)
        Assert.Equal(Checksum.StraightAdd, settings.Checksum)
    End Sub

End Class
