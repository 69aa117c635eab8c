Imports System.Collections.ObjectModel

''' <summary>
''' Scrollable, bordered list whose items each take the height and width that MeasureItem gives
''' them; each visible item is painted through OnDrawItem, and a click selects one.
''' </summary>
Public Class ResizableListBox(Of T)
    Inherits Panel

    Public Event MeasureItem As MeasureItemEventHandler

    ''' <summary>
    ''' Indexes always match _items: ItemCollection adds or removes an entry here for each item it
    ''' inserts or removes. heights feeds IndexAt, OnPaint and the scroll height. widths feeds only
    ''' the scroll width.
    ''' </summary>
    Private ReadOnly _items As ItemCollection
    Private ReadOnly heights As New List(Of Integer)
    Private ReadOnly widths As New List(Of Integer)
    ''' <summary>
    ''' ItemRemoved keeps this index on the same item when an earlier item is removed.
    ''' </summary>
    Private _selectedIndex As Integer = -1

    ''' <summary>
    ''' The item row width follows ClientSize in OnPaint. So ResizeRedraw repaints the whole control
    ''' on resize, and DoubleBuffered paints every row at once.
    ''' </summary>
    Public Sub New()
        _items = New ItemCollection(Me)
        Me.DoubleBuffered = True
        Me.ResizeRedraw = True
    End Sub

    Public ReadOnly Property Items() As ItemCollection
        Get
            Return _items
        End Get
    End Property

    ''' <summary>
    ''' -1 when no item is selected.
    ''' </summary>
    Public Property SelectedIndex() As Integer
        Get
            Return _selectedIndex
        End Get
        Set(ByVal value As Integer)
            ' An index out of range clears the selection instead of throwing. For example, 5 with
            ' three items becomes -1, and so does any value below -1.
            If value < -1 OrElse value >= _items.Count Then value = -1
            _selectedIndex = value
            Invalidate()
        End Set
    End Property

    Public Property SelectedItem() As T
        Get
            ' With no selection this gives the default of T, which is Nothing for a class type.
            If _selectedIndex < 0 Then Return Nothing
            Return _items(_selectedIndex)
        End Get
        Set(ByVal value As T)
            ' IndexOf gives -1 for an item not in the list, and the setter turns that into no
            ' selection. With duplicates, the first match is selected.
            SelectedIndex = _items.IndexOf(value)
        End Set
    End Property

    ''' <summary>
    ''' Paints nothing here, so each row is drawn only by an override. Selected rows are passed the
    ''' highlight colours and DrawItemState.Selected.
    ''' </summary>
    Protected Overridable Sub OnDrawItem(ByVal e As DrawItemEventArgs)
    End Sub

    ''' <summary>
    ''' Called after the item is already in the collection, so MeasureItem handlers can read
    ''' Items(index). A handler that sets nothing leaves the height at FontHeight.
    ''' </summary>
    Private Sub ItemInserted(ByVal index As Integer)
        Dim e As MeasureItemEventArgs
        Using g As Graphics = CreateGraphics()
            e = New MeasureItemEventArgs(g, index, FontHeight)
            RaiseEvent MeasureItem(Me, e)
        End Using
        ' Inserting at the same index shifts later sizes along with their items.
        heights.Insert(index, e.ItemHeight)
        widths.Insert(index, e.ItemWidth)
        ItemsChanged()
    End Sub

    Private Sub ItemRemoved(ByVal index As Integer)
        heights.RemoveAt(index)
        widths.RemoveAt(index)
        ' Example: with item 2 selected, removing item 0 moves the selection to 1. Removing the
        ' selected item itself clears it.
        If _selectedIndex = index Then
            _selectedIndex = -1
        ElseIf _selectedIndex > index Then
            _selectedIndex -= 1
        End If
        ItemsChanged()
    End Sub

    Private Sub ItemsCleared()
        heights.Clear()
        widths.Clear()
        _selectedIndex = -1
        ItemsChanged()
    End Sub

    ''' <summary>
    ''' Example: two items of height 13 and widths 40 and 90 give a scroll size of 90 by 26. With no
    ''' items the size is 0 by 0, and the Count guard keeps Max off an empty list.
    ''' </summary>
    Private Sub ItemsChanged()
        Dim widest As Integer = 0
        If widths.Count > 0 Then widest = widths.Max()
        AutoScrollMinSize = New Size(widest, heights.Sum())
        Invalidate()
    End Sub

    ''' <summary>
    ''' The index of the item at a point of the client area, or -1 below the last item.
    ''' </summary>
    Private Function IndexAt(ByVal y As Integer) As Integer
        ' AutoScrollPosition.Y is zero or negative, so this is the first item's top in client
        ' coordinates. The scan adds each height until y falls inside a row.
        Dim top As Integer = AutoScrollPosition.Y
        For i As Integer = 0 To heights.Count - 1
            If y < top + heights(i) Then Return i
            top += heights(i)
        Next
        Return -1
    End Function

    Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
        ' A click below the last row yields -1, which clears the selection.
        SelectedIndex = IndexAt(e.Y)
        MyBase.OnMouseClick(e)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        ' Rows span at least the client width, so a highlight fills the visible line even for
        ' short items.
        Dim width As Integer = Math.Max(ClientSize.Width, AutoScrollMinSize.Width)
        Dim top As Integer = AutoScrollPosition.Y
        For i As Integer = 0 To heights.Count - 1
            ' Rows wholly above the clip are skipped by IntersectsWith, but their heights still
            ' advance top. The loop stops at the first row starting below the clip.
            If top >= e.ClipRectangle.Bottom Then Exit For
            Dim bounds As New Rectangle(AutoScrollPosition.X, top, width, heights(i))
            If bounds.IntersectsWith(e.ClipRectangle) Then
                ' A selected item is given the highlight colours, as a list box gives them.
                If i = _selectedIndex Then
                    OnDrawItem(New DrawItemEventArgs(e.Graphics, Font, bounds, i, DrawItemState.Selected, SystemColors.HighlightText, SystemColors.Highlight))
                Else
                    OnDrawItem(New DrawItemEventArgs(e.Graphics, Font, bounds, i, DrawItemState.None, ForeColor, BackColor))
                End If
            End If
            top += heights(i)
        Next
    End Sub

    ''' <summary>
    ''' The list's items; each change re-measures and repaints the list.
    ''' </summary>
    Public Class ItemCollection
        Inherits Collection(Of T)

        Private ReadOnly owner As ResizableListBox(Of T)

        Friend Sub New(ByVal owner As ResizableListBox(Of T))
            Me.owner = owner
        End Sub

        ''' <summary>
        ''' The base insert runs first so the item exists before the owner measures it. The same
        ''' order in RemoveItem keeps both lists the same length afterwards.
        ''' </summary>
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            MyBase.InsertItem(index, item)
            owner.ItemInserted(index)
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            owner.ItemRemoved(index)
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            owner.ItemsCleared()
        End Sub
    End Class
End Class
