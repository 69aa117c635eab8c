''' <summary>
''' Wraps received bytes; the constructor throws ArgumentNullException for Nothing, so Data is never
''' Nothing, though it may be empty.
''' </summary>
Public Class DataReceivedEventArgs
    Inherits EventArgs

    Private _data() As Byte

    Public Sub New(ByVal data() As Byte)
        If data Is Nothing Then Throw New ArgumentNullException("data")
        _data = data
    End Sub

    Public ReadOnly Property Data() As Byte()
        Get
            Return _data
        End Get
    End Property

End Class
