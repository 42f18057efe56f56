''' <summary>
''' Shows a label painted entirely by OnPaint: when enabled, a 115-degree gradient from ForeColor to
''' BackColor with the text in TextColor; when disabled, a white-to-light-gray gradient with dark
''' gray text. Each paint copies a cached bitmap to the screen and rebuilds it only when the cache
''' has been cleared. The TextColor setter and the handlers for text, colors, font, enabled state
''' and size all clear the cache and invalidate. AutoSize is forced back off, so the size stays
''' fixed.
''' </summary>
Public Class ColorLabel
    Inherits System.Windows.Forms.Label

    ''' <summary>
    ''' Cached image of background and text. Anything that changes the look disposes it and sets
    ''' it to Nothing so the next paint rebuilds it.
    ''' </summary>
    Private m_BMP As Bitmap = Nothing
    ''' <summary>
    ''' Default text color is White. The text uses this, while ForeColor here is only the gradient's
    ''' start color.
    ''' </summary>
    Private m_TextColor As Color = Color.White
    Public Property TextColor() As Color
        Get
            Return m_TextColor
        End Get
        Set(ByVal Value As Color)
            m_TextColor = Value
            If m_BMP IsNot Nothing Then m_BMP.Dispose()
            m_BMP = Nothing
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' The defaults give a white-to-royal-blue gradient. UserPaint together with
    ''' AllPaintingInWmPaint means OnPaint alone draws the control, with no separate background
    ''' erase.
    ''' </summary>
    Public Sub New()
        'Hintergrund und Text anpassen
        Me.BackColor = Color.RoyalBlue
        Me.ForeColor = Color.White

        'Größenanpassung vorgeben & deaktivieren
        Me.Size = New Size(100, 16)
        Me.TextAlign = ContentAlignment.MiddleLeft

        'Ownerdraw
        SetStyle(ControlStyles.DoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
    End Sub

    Protected Overrides Sub OnPaint(ByVal pe As System.Windows.Forms.PaintEventArgs)

        ' Bereich serves as the gradient's bounds while building the bitmap and as the target
        ' rectangle when copying it.
        Dim Bereich As New Rectangle(0, 0, Me.Width, Me.Height)

        If m_BMP Is Nothing Then
            m_BMP = New Bitmap(Me.Width, Me.Height)
            Dim gr As Graphics = Graphics.FromImage(m_BMP)
            If Me.Enabled = True Then

                ' ForeColor sits at the gradient's start and BackColor at its end, so changing
                ' either changes the fill.
                Using gradBrush As New Drawing2D.LinearGradientBrush(Bereich, Me.ForeColor, Me.BackColor, 115.0F)
                    gr.FillRectangle(gradBrush, Bereich)
                End Using


                Using sb As New SolidBrush(m_TextColor)
                    ' The text is drawn at a fixed offset of (2,2) and ignores TextAlign.
                    gr.DrawString(Text, Me.Font, sb, 2, 2)
                End Using
            Else

                ' The disabled look uses none of the three configured colors.
                Using gradBrush As New Drawing2D.LinearGradientBrush(Bereich, Color.White, Color.LightGray, 115.0F)
                    gr.FillRectangle(gradBrush, Bereich)
                End Using


                Using sb As New SolidBrush(Color.DarkGray)
                    gr.DrawString(Text, Me.Font, sb, 2, 2)
                End Using
            End If
            gr.Dispose()
        End If

        pe.Graphics.DrawImage(m_BMP, Bereich)
    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        MyBase.OnResize(e)
        ' The bitmap was built at the old size, and DrawImage into the new Bereich would stretch
        ' it, so it is rebuilt.
        If m_BMP IsNot Nothing Then m_BMP.Dispose()
        m_BMP = Nothing
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnAutoSizeChanged(ByVal e As System.EventArgs)
        ' Setting AutoSize here raises this event again, but AutoSize is then False, so nothing
        ' further happens.
        If AutoSize = True Then
            AutoSize = False
        End If
    End Sub


    ''' <summary>
    ''' The color and text changes are caught through events rather than overrides, with the same
    ''' clear-and-invalidate effect.
    ''' </summary>
    Private Sub ColorLabel_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.BackColorChanged
        If m_BMP IsNot Nothing Then m_BMP.Dispose()
        m_BMP = Nothing
        Me.Invalidate()
    End Sub

    Private Sub ColorLabel_ForeColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ForeColorChanged
        If m_BMP IsNot Nothing Then m_BMP.Dispose()
        m_BMP = Nothing
        Me.Invalidate()
    End Sub

    Private Sub ColorLabel_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.TextChanged
        If m_BMP IsNot Nothing Then m_BMP.Dispose()
        m_BMP = Nothing
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnEnabledChanged(ByVal e As System.EventArgs)
        MyBase.OnEnabledChanged(e)
        If m_BMP IsNot Nothing Then m_BMP.Dispose()
        m_BMP = Nothing
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnFontChanged(ByVal e As System.EventArgs)
        MyBase.OnFontChanged(e)
        If m_BMP IsNot Nothing Then m_BMP.Dispose()
        m_BMP = Nothing
        Me.Invalidate()
    End Sub
End Class
