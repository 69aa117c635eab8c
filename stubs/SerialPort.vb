' Stand-in for two members of Mono's System.IO.Ports.SerialPort, built only off Windows, to which
' the project's files bind SerialPort. Mono never raises DataReceived: Open starts a background
' loop that raises it (SerialData.Chars) on that worker thread, as Windows does, while the port is
' open and bytes wait to be read. Mono's DiscardNull throws NotImplementedException: here it is
' kept, and Read drops the null bytes while it is set.
Imports System.IO.Ports
Imports System.Reflection
Imports System.Threading

Public Class SerialPort
    Inherits System.IO.Ports.SerialPort

    Private _discardNull As Boolean

    Public Shadows Property DiscardNull() As Boolean
        Get
            Return _discardNull
        End Get
        Set(ByVal value As Boolean)
            _discardNull = value
        End Set
    End Property

    Public Shadows Function Read(ByVal buffer() As Byte, ByVal offset As Integer, ByVal count As Integer) As Integer
        Dim received As Integer = MyBase.Read(buffer, offset, count)
        If Not _discardNull Then Return received
        Dim kept As Integer = 0
        For i As Integer = offset To offset + received - 1
            If buffer(i) <> 0 Then
                buffer(offset + kept) = buffer(i)
                kept += 1
            End If
        Next
        Return kept
    End Function

    Public Shadows Sub Open()
        MyBase.Open()
        Dim watcher As New Thread(AddressOf WatchForData)
        watcher.IsBackground = True
        watcher.Start()
    End Sub

    Private Sub WatchForData()
        Dim raise As MethodInfo = GetType(System.IO.Ports.SerialPort).GetMethod("OnDataReceived", BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, New Type() {GetType(SerialDataReceivedEventArgs)}, Nothing)
        Dim chars As Object = Activator.CreateInstance(GetType(SerialDataReceivedEventArgs), BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, New Object() {SerialData.Chars}, Nothing)
        While IsOpen
            ' Close can race this loop; whatever that throws ends nothing but this pass.
            Try
                If BytesToRead > 0 Then raise.Invoke(Me, New Object() {chars})
            Catch
            End Try
            Thread.Sleep(10)
        End While
    End Sub
End Class
