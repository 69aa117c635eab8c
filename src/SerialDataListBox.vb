''' <summary>
''' Shows a log of serial packets in an owner-drawn list, each line prefixed "TX: " or "RX: " and
''' painted with a color pair chosen by the packet's direction. Each of the four color properties
''' rebuilds a cached brush when its value changes, and OnDrawItem paints with those brushes, so a
''' direction's colors must be set before its items are drawn. MeasureItem sizes each line from the
''' font height and the measured width of its text. SerialDataPacket carries the bytes, the
''' direction and a timestamp.
''' </summary>
Public Class SerialDataListBox
    Inherits ResizableListBox(Of SerialDataPacket)

    ''' <summary>
    ''' Cached brushes that OnDrawItem uses. Each is created only by its color setter and stays
    ''' Nothing until that setter receives a new color.
    ''' </summary>
    Private tbBrush As SolidBrush
    Private rbBrush As SolidBrush
    Private tfBrush As SolidBrush
    Private rfBrush As SolidBrush

    Protected Overrides Sub OnDrawItem(ByVal e As System.Windows.Forms.DrawItemEventArgs)
        ' Index is -1 when there is no item to draw, so nothing is painted.
        If e.Index < 0 Then
            Return
        End If

        Dim foreBrush, backBrush As Brush
        Dim item As SerialDataPacket = Items(e.Index)
        Dim itemText As String
        If item.Direction = DataDirection.Transmit Then
            backBrush = tbBrush
            foreBrush = tfBrush
            itemText = "TX: " & Utils.GetDataString(item.Data)
        Else
            backBrush = rbBrush
            foreBrush = rfBrush
            itemText = "RX: " & Utils.GetDataString(item.Data)
        End If

        ' Tests the Selected flag alone, so a selected item that also carries other flags, such as
        ' Focus, is still drawn as selected.
        If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
            ' A selected item ignores the direction colors. It is filled with its back color at
            ' alpha 127 of 255, about half opacity, and its text is drawn in the system highlight
            ' text color.
            Using selectedBrush As New SolidBrush(Color.FromArgb(127, e.BackColor))
                e.Graphics.FillRectangle(selectedBrush, e.Bounds)
            End Using
            Using textBrush As New SolidBrush(SystemColors.HighlightText)
                e.Graphics.DrawString(itemText, e.Font, textBrush, e.Bounds.X, e.Bounds.Y)
            End Using
        Else
            e.Graphics.FillRectangle(backBrush, e.Bounds)
            e.Graphics.DrawString(itemText, e.Font, foreBrush, e.Bounds.X, e.Bounds.Y)
        End If
    End Sub

    Private Sub SerialDataListBox_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles Me.MeasureItem
        If e.Index < 0 Then
            Return
        End If

        e.ItemHeight = FontHeight
        ' The width is always measured with the "TX: " prefix, even for received items. CInt
        ' rounds the float width, so 57.6 becomes 58.
        e.ItemWidth = CInt(e.Graphics.MeasureString("TX: " & Utils.GetDataString(Items(e.Index).Data), Font).Width)
    End Sub

    Public Property TransmitForeColor() As Color
        Get
            Return Me._tfColor
        End Get
        Set(ByVal Value As Color)
            ' An unchanged color returns early, so no brush is rebuilt. Setting Color.Empty, the
            ' field's starting value, therefore never creates a brush.
            If Value = Me._tfColor Then Return
            Me._tfColor = Value
            ' The old brush is disposed before it is replaced, so its GDI resources are released.
            If Not Me.tfBrush Is Nothing Then
                Me.tfBrush.Dispose()
            End If
            Me.tfBrush = New SolidBrush(Me._tfColor)
        End Set
    End Property

    Public Property TransmitBackColor() As Color
        Get
            Return _tbColor
        End Get
        Set(ByVal Value As Color)
            If Value = Me._tbColor Then Return
            Me._tbColor = Value
            If Not Me.tbBrush Is Nothing Then
                Me.tbBrush.Dispose()
            End If
            Me.tbBrush = New SolidBrush(Me._tbColor)
        End Set
    End Property

    Public Property ReceiveForeColor() As Color
        Get
            Return Me._rfColor
        End Get
        Set(ByVal Value As Color)
            If Value = Me._rfColor Then Return
            Me._rfColor = Value
            If Not Me.rfBrush Is Nothing Then
                Me.rfBrush.Dispose()
            End If
            Me.rfBrush = New SolidBrush(Me._rfColor)
        End Set
    End Property

    Public Property ReceiveBackColor() As Color
        Get
            Return Me._rbColor
        End Get
        Set(ByVal Value As Color)
            If Value = Me._rbColor Then Return
            Me._rbColor = Value
            If Not Me.rbBrush Is Nothing Then
                Me.rbBrush.Dispose()
            End If
            Me.rbBrush = New SolidBrush(Me._rbColor)
        End Set
    End Property

    ''' <summary>
    ''' These fields start as Color.Empty and are changed only through the property setters.
    ''' </summary>
    Private _tfColor As Color
    Private _tbColor As Color
    Private _rfColor As Color
    Private _rbColor As Color
End Class

Public Class SerialDataPacket

    Private _data As Byte()
    Private _time As DateTime
    Private _direction As DataDirection

    Public Sub New(ByVal data As Byte(), ByVal direction As DataDirection)
        ' Stamps the packet with the current local time.
        Me.New(data, direction, DateTime.Now)
    End Sub

    Public Sub New(ByVal data As Byte(), ByVal direction As DataDirection, ByVal time As DateTime)
        ' This stores the caller's array reference, so later changes to that array show through
        ' Data.
        _data = data
        _direction = direction
        _time = time
    End Sub

    Public ReadOnly Property Data() As Byte()
        Get
            Return _data
        End Get
    End Property

    Public ReadOnly Property Time() As DateTime
        Get
            Return _time
        End Get
    End Property

    Public ReadOnly Property Direction() As DataDirection
        Get
            Return _direction
        End Get
    End Property

End Class
