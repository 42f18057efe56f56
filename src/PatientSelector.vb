''' <summary>
''' Draws a scrollable list of items supplied by a PatientSelectorSource. The visible band is cached
''' in a bitmap, and a hover highlight and border are painted over it on each paint. Mouse positions
''' become content coordinates by adding the scroll bar value, so item Top values and the scroll
''' range share one coordinate space. Selection flows from the source: a click asks the source to
''' select, the source raises SelectedItem_Changed, and the control mirrors it and raises
''' Selection_Changed. m_InternScroll is set around scroll bar changes made by the code, so the
''' Scroll handler ignores them.
''' </summary>
Public Class PatientSelector

    ''' <summary>
    ''' Cache of the drawn list. It is disposed and set to Nothing wherever content, size or scroll
    ''' position changes. The hover overlay is drawn over it on each paint, so a hover change alone
    ''' keeps it.
    ''' </summary>
    Private m_BMP As Bitmap

    Private WithEvents m_ItemSource As PatientSelectorSource
    Private WithEvents m_VBar As VScrollBar
    Private m_SelectedItem As PatientSelectorItem

    Public Event Selection_Changed()

    ''' <summary>
    ''' Set while the code moves the scroll bar itself; m_VBar_Scroll returns early while it is
    ''' True.
    ''' </summary>
    Private m_InternScroll As Boolean = False

    ''' <summary>
    ''' Items drawn into the last built bitmap; hover hit testing looks only at these, and it stays
    ''' Nothing until the first paint with a source.
    ''' </summary>
    Private m_PaintItems As List(Of PatientSelectorItem)
    Private m_HoveredItem As PatientSelectorItem

    Public Property SelectedItem() As PatientSelectorItem
        Get
            Return m_SelectedItem
        End Get
        Set(ByVal value As PatientSelectorItem)
            ' Reference comparison, so assigning the same item again raises no event.
            If m_SelectedItem IsNot value Then
                m_SelectedItem = value
                RaiseEvent Selection_Changed()
            End If
        End Set
    End Property

    Public Property ItemSource() As PatientSelectorSource
        Get
            Return m_ItemSource
        End Get
        Set(ByVal value As PatientSelectorSource)
            m_ItemSource = value
            If value Is Nothing Then
                SelectedItem = Nothing
            Else
                ' The control takes the source's current selection, raising Selection_Changed when
                ' it differs from the previous one.
                SelectedItem = value.SelectedItem
            End If
            ' Recalculated before EnsureVisible, since EnsureVisible exits while the bar is hidden
            ' and clamps against its Maximum and LargeChange.
            ReCalculate_ScrollBar()
            EnsureVisible(m_SelectedItem)
            If m_BMP IsNot Nothing Then m_BMP.Dispose()
            m_BMP = Nothing
            Invalidate()
        End Set
    End Property

    Private Sub ReCalculate_ScrollBar()
        m_InternScroll = True

        m_VBar.Value = 0
        m_VBar.Visible = False
        If m_ItemSource Is Nothing Then
            m_VBar.Visible = False
        ElseIf (m_ItemSource.FullHeight > Height - 2) Then
            m_VBar.Visible = True
            ' With LargeChange equal to the view height and Maximum at FullHeight - 1, the highest
            ' reachable Value is FullHeight - (Height - 2): FullHeight 500 and Height 202 give
            ' LargeChange 200, Maximum 499 and a top Value of 300, showing content 300 to 500.
            m_VBar.LargeChange = Height - 2
            m_VBar.Maximum = m_ItemSource.FullHeight - 1
        Else
            m_VBar.Visible = False
        End If

        m_InternScroll = False
    End Sub

    Public Sub New()
        InitializeComponent()

        Call SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.DoubleBuffer, True)

        m_VBar = New VScrollBar
        ' Placed inside the border at the right edge and anchored, so it follows the control on
        ' resize.
        m_VBar.Location = New Point(Width - 1 - m_VBar.Width, 1)
        m_VBar.Height = Height - 2
        m_VBar.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Right
        m_VBar.Visible = True
        Controls.Add(m_VBar)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        Dim W As Integer = Width
        ' Items are drawn only in the width left of the scroll bar while it is shown.
        If m_VBar.Visible Then W -= m_VBar.Width
        Dim VBarValue As Integer = m_VBar.Value

        If m_BMP Is Nothing Then
            m_BMP = New Bitmap(Width, Height)
            Dim BMP_G As Graphics = Graphics.FromImage(m_BMP)
            BMP_G.Clear(Color.White)

            If m_ItemSource IsNot Nothing Then
                ' Only items overlapping the visible band are fetched and drawn; each is drawn
                ' offset by the scroll value.
                m_PaintItems = m_ItemSource.GetPaintItems(VBarValue, Height - 2)
                For Each Item In m_PaintItems
                    Item.Draw(BMP_G, W, VBarValue, Font)
                Next
                ' Drawn after the other items so the selection marking lies on top.
                If m_ItemSource.SelectedItem IsNot Nothing Then
                    m_ItemSource.SelectedItem.DrawSelected(BMP_G, W, m_VBar.Value, Font)
                End If
            End If
            BMP_G.Dispose()
        End If

        e.Graphics.DrawImage(m_BMP, 0, 0)

        ' The hover highlight is painted over the cached bitmap each time, so a hover change only
        ' needs Invalidate, not a rebuild.
        If m_HoveredItem IsNot Nothing Then
            Dim Col As Color = Color.FromArgb(155, Color.Orange)
            Dim B As New SolidBrush(Col)
            ' Item Top is in content coordinates; subtracting the scroll value gives its position
            ' in the control.
            Dim r As Rectangle = New Rectangle(2, m_HoveredItem.Top - m_VBar.Value, W - 4, m_HoveredItem.SelectionHeight)

            e.Graphics.FillRectangle(B, r)
            B.Dispose()
        End If

        ' Border drawn last so neither the bitmap nor the highlight covers it.
        ControlPaint.DrawVisualStyleBorder(e.Graphics, New Rectangle(0, 0, Width - 1, Height - 1))
    End Sub

    Private Sub PatientSelector_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        If m_ItemSource IsNot Nothing Then
            ' The source selects the first selectable item containing this content position and
            ' raises SelectedItem_Changed, which the handler below turns into a redraw.
            m_ItemSource.MouseDown(e.Y + m_VBar.Value)
        End If
    End Sub

    Private Sub SetHoveredItem(ByVal Item As PatientSelectorItem)
        If m_HoveredItem IsNot Item Then
            m_HoveredItem = Item
            Invalidate()
        End If
    End Sub

    Private Sub PatientSelector_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseLeave
        SetHoveredItem(Nothing)
    End Sub

    Private Sub PatientSelector_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        ' Converts to content coordinates, as item Top values are measured from the top of the
        ' whole list.
        Dim MouseTop As Integer = e.Y + m_VBar.Value

        If m_PaintItems IsNot Nothing Then
            For Each Item In m_PaintItems
                ' Both ends are inclusive, so a point on the boundary between two items hits the
                ' earlier one.
                If Item.Top + Item.Height >= MouseTop AndAlso Item.Top <= MouseTop Then
                    ' An item that cannot be selected clears the hover rather than being
                    ' highlighted.
                    If Item.CanSelect Then
                        SetHoveredItem(Item)
                    Else
                        SetHoveredItem(Nothing)
                    End If
                    Exit For
                End If
            Next
        Else
            SetHoveredItem(Nothing)
        End If
    End Sub

    Private Sub PatientSelector_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        If m_ItemSource IsNot Nothing Then
            ReCalculate_ScrollBar()
            EnsureVisible(m_ItemSource.SelectedItem)
        End If
        ' The bitmap is sized to the control, so a resize needs a new one.
        If m_BMP IsNot Nothing Then m_BMP.Dispose()
        m_BMP = Nothing
        Invalidate()
    End Sub

    Private Sub m_ItemSource_Order_Changed() Handles m_ItemSource.Order_Changed
        ' Raised even when the selected item itself is unchanged.
        RaiseEvent Selection_Changed()

        ' Saved because ReCalculate_ScrollBar resets Value to 0. It is then clamped to the new
        ' scroll range, or stays 0 when the content fits and the bar is hidden.
        Dim VBarValue As Integer = m_VBar.Value
        ReCalculate_ScrollBar()

        ' ReCalculate_ScrollBar has reset the flag to False, so it is set again for the clamp and
        ' EnsureVisible. A saved Value of 300 with a new FullHeight of 400 and Height 202 gives
        ' Maximum 399 and LargeChange 200, so the value is clamped to 200.
        m_InternScroll = True
        If m_VBar.Visible Then m_VBar.Value = Math.Min(VBarValue, m_VBar.Maximum - m_VBar.LargeChange + 1)
        EnsureVisible(m_ItemSource.SelectedItem)

        m_InternScroll = False

        If m_BMP IsNot Nothing Then m_BMP.Dispose()
        m_BMP = Nothing
        Invalidate()
    End Sub

    Private Sub EnsureVisible(ByVal SelItem As PatientSelectorItem)
        If SelItem Is Nothing Then Exit Sub
        If Not m_VBar.Visible Then Exit Sub

        ' The previous flag is restored at the end, so a call from m_ItemSource_Order_Changed
        ' leaves it set for that caller.
        Dim PrevIntScrollValue As Boolean = m_InternScroll
        m_InternScroll = True

        Dim ItemTop As Integer = SelItem.GetVisibilityTop()
        Dim ItemHeight As Integer = SelItem.GetVisibilityHeight()

        Dim VisibleBottom As Integer = m_VBar.Value + Me.Height - 2
        ' Scrolling to the item's bottom first and then back to ItemTop - 3 puts the item 3 pixels
        ' below the top edge when the range allows. ItemTop 400, height 20, view 200 and Value 0
        ' give Value 420, then 397. If the highest Value is 300, the first step stops at 300 and
        ' the second leaves it, since 397 is not below 300.
        If ItemTop + ItemHeight > VisibleBottom Then
            m_VBar.Value = Math.Min(ItemTop + ItemHeight, m_VBar.Maximum - m_VBar.LargeChange + 1)
        End If

        ItemTop -= 3
        ' Also covers an item above the view, scrolling up so it sits 3 pixels below the top.
        If ItemTop < m_VBar.Value Then m_VBar.Value = ItemTop

        If Not PrevIntScrollValue Then m_InternScroll = False
    End Sub

    Private Sub m_ItemSource_SelectedItem_Changed() Handles m_ItemSource.SelectedItem_Changed
        ' Goes through the property so Selection_Changed fires only on a real change; the bitmap
        ' is rebuilt because the selection marking is drawn into it.
        Me.SelectedItem = m_ItemSource.SelectedItem
        If m_BMP IsNot Nothing Then m_BMP.Dispose()
        m_BMP = Nothing
        Invalidate()
    End Sub

    Private Sub m_VBar_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles m_VBar.Scroll
        ' Moves made by the code are ignored here; those callers drop the bitmap themselves.
        If m_InternScroll Then Exit Sub

        If m_BMP IsNot Nothing Then m_BMP.Dispose()
        m_BMP = Nothing
        Invalidate()
    End Sub

End Class
