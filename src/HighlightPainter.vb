''' <summary>
''' Steuerelement zur Anzeige einer Hervorhebungsfarbe
''' </summary>
Public Class HighlightPainter
    Inherits System.Windows.Forms.Control

    Private m_Color As Color = Color.Gold
    Public Property Color() As Color
        Get
            Return m_Color
        End Get
        Set(ByVal Value As Color)
            m_Color = Value
            ' The old brush is disposed before it is replaced, so only one brush is held and
            ' OnPaint reuses it.
            m_Brush.Dispose()
            m_Brush = New SolidBrush(m_Color)

            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' This initializer runs after m_Color's because it is declared later, so the brush starts out
    ''' Gold.
    ''' </summary>
    Private m_Brush As New SolidBrush(m_Color)

    Protected Overrides Sub OnPaint(ByVal pe As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(pe)
        pe.Graphics.FillRectangle(m_Brush, New Rectangle(0, 0, Me.Width, Me.Height))
    End Sub

    Public Sub New()
        SetStyle(ControlStyles.DoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
    End Sub

    ''' <summary>
    ''' Repaints the whole area after a resize, since the ResizeRedraw style is not set.
    ''' </summary>
    Private Sub HighlightPainter_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.Invalidate()
    End Sub
End Class
