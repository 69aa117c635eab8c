''' <summary>
''' Total is computed once in the constructor as the plain sum of the byte values, so {&amp;H41,
''' &amp;H42} gives 131, and Nothing or empty data leaves it at 0. Checksum starts at 0 and is
''' settable, so a handler can pass a result back through the arguments.
''' </summary>
Public Class ChecksumEventArgs
    Inherits EventArgs

    Private _data As Byte()
    Private _total As Integer
    Private _checksum As Byte

    Public Sub New(ByVal data As Byte())
        _data = data
        If _data IsNot Nothing AndAlso data.Length > 0 Then
            For i As Integer = 0 To data.Length - 1
                _total += _data(i)
            Next
        End If
    End Sub

    Public ReadOnly Property Data() As Byte()
        Get
            Return _data
        End Get
    End Property

    Public ReadOnly Property Total() As Integer
        Get
            Return _total
        End Get
    End Property

    Public Property Checksum() As Byte
        Get
            Return _checksum
        End Get
        Set(ByVal value As Byte)
            If value = _checksum Then Exit Property
            _checksum = value
        End Set
    End Property

End Class
