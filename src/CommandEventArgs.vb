''' <summary>
''' Carries the parsed bytes to a SendCommand handler; MultiSend starts False, and a handler sets it
''' True to make Command's Send button switch to stop mode.
''' </summary>
Public Class CommandEventArgs
    Inherits EventArgs

    Private _data As Byte()
    Private _sendMulti As Boolean

    Public Sub New(ByVal data As Byte())
        _data = data
    End Sub

    Public ReadOnly Property Data() As Byte()
        Get
            Return _data
        End Get
    End Property

    Public Property MultiSend() As Boolean
        Get
            Return _sendMulti
        End Get
        Set(ByVal value As Boolean)
            If value = _sendMulti Then Exit Property
            _sendMulti = value
        End Set
    End Property

End Class
