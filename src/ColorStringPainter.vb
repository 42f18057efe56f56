''' <summary>
''' Displays the ColorStrings from an ITempItemList source, laid out by a ColorStringGroup, with a
''' vertical scrollbar on the right. Setting Source, or a Changed event from the source, rebuilds
''' the group and then measures its height at the width left beside the scrollbar. That measurement
''' in turn resets the scrollbar. A resize only measures again. Every change, including scrolling
''' and enabling, discards the cached bitmap so that the next paint draws the group shifted up by
''' the scrollbar value.
''' </summary>
Public Class ColorStringPainter
    Inherits System.Windows.Forms.Control

    Private WithEvents m_source As ITempItemList
    Private m_BMP As Bitmap = Nothing
    Private WithEvents m_VBar As System.Windows.Forms.VScrollBar

    Public WriteOnly Property Source() As ITempItemList
        Set(ByVal Value As ITempItemList)
            m_source = Value

            ' The group must exist before GetGroupHeight measures it, and the scrollbar setup
            ' inside GetGroupHeight depends on that height.
            ReCreateGroup()
            GetGroupHeight()

            If m_BMP IsNot Nothing Then m_BMP.Dispose()
            m_BMP = Nothing
            Invalidate()
        End Set
    End Property

    Private Sub ReCreateGroup()
        If m_source Is Nothing = False Then

            ' The group takes the Font current at build time.
            m_Group = New ColorStringGroup(Font)

            For Each CS As ColorString In m_source.GetColorStrings
                m_Group.Add(CS)

            Next
        Else
            m_Group = Nothing
        End If
    End Sub

    Private Sub GetGroupHeight()
        If m_Group Is Nothing = True Then
            m_GroupHeight = 0
        Else

            ' Measuring text needs a Graphics, so one is made from the control and disposed right
            ' away.
            Dim g As Graphics = CreateGraphics()

            ' Available width is Width minus one border pixel on each side minus the scrollbar
            ' width.
            m_GroupHeight = m_Group.GetHeight(g, Width - 2 - m_VBar.Width)
            g.Dispose()
        End If

        ReCalculateScrollBar()
    End Sub
    Private Sub ReCalculateScrollBar()

        ' While this flag is False, m_VBar_Scroll ignores any Scroll event raised during the
        ' reset.
        m_ScrollAllowed = False
        m_VBar.Value = 0
        ' Scrolling is needed only when the content is taller than the inner height. For example,
        ' Height 102 gives an inner height of 100; a group height of 250 sets LargeChange to 100
        ' and Maximum to 250, so the user can scroll to at most 151.
        If m_GroupHeight > Height - 2 Then

            m_VBar.Enabled = True
            m_VBar.LargeChange = Math.Max(Height - 2, 0)
            ' The Single height is converted to the Integer Maximum.
            m_VBar.Maximum = m_GroupHeight
        Else

            m_VBar.Enabled = False
        End If
        m_ScrollAllowed = True
    End Sub

    Private m_Group As ColorStringGroup
    Private m_GroupHeight As Single = 0
    Public Sub New()
        SetStyle(ControlStyles.DoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)

        'Scrollbar initialisieren
        m_VBar = New System.Windows.Forms.VScrollBar
        m_VBar.Enabled = False
        ' These use the control's default size at construction. The anchors keep the bar on the
        ' right edge and spanning the height after later resizes.
        m_VBar.Height = Height - 2
        m_VBar.Location = New Point(Width - m_VBar.Width - 1, 1)
        m_VBar.Anchor = AnchorStyles.Right Or AnchorStyles.Top Or AnchorStyles.Bottom
        Controls.Add(m_VBar)

    End Sub

    Protected Overrides Sub OnPaint(ByVal pe As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(pe)
        If m_BMP Is Nothing Then
            m_BMP = New Bitmap(Width, Height)
            Dim gr As Graphics = Graphics.FromImage(m_BMP)

            If Enabled = True Then
                ' When disabled the bitmap is not cleared, so it stays transparent apart from the
                ' content and border.
                gr.Clear(Color.White)
            End If

            If m_Group Is Nothing = False Then
                ' Starting at 1 minus the scroll value moves the content up by the scrolled
                ' amount. Anything above the top is clipped by the bitmap.
                m_Group.Print(gr, 1, 1 - m_VBar.Value, Width - 2 - m_VBar.Width)
            End If

            ' The border is drawn last so that it lies over the content.
            ControlPaint.DrawVisualStyleBorder(gr, New Rectangle(0, 0, Width - 1, Height - 1))
            gr.Dispose()

        End If

        pe.Graphics.DrawImage(m_BMP, New Rectangle(0, 0, Me.Width, Me.Height))
    End Sub

    Private Sub ColorStringPainter_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
        If m_BMP IsNot Nothing Then m_BMP.Dispose()
        m_BMP = Nothing
        Invalidate()
    End Sub

    Private Sub ColorStringPainter_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        GetGroupHeight()

        If m_BMP IsNot Nothing Then m_BMP.Dispose()
        m_BMP = Nothing
        Invalidate()
    End Sub

    ''' <summary>
    ''' The property name is not used, and any change triggers a full rebuild.
    ''' </summary>
    Private Sub m_source_Changed(ByVal PropertyName As String) Handles m_source.Changed
        ReCreateGroup()
        GetGroupHeight()

        If m_BMP IsNot Nothing Then m_BMP.Dispose()
        m_BMP = Nothing
        Invalidate()
    End Sub
    Private m_ScrollAllowed As Boolean = True
    Private Sub m_VBar_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles m_VBar.Scroll
        If m_ScrollAllowed = False Then Exit Sub
        If m_BMP IsNot Nothing Then m_BMP.Dispose()
        m_BMP = Nothing
        Invalidate()
    End Sub
End Class
