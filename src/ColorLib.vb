''' <summary>
''' Holds shared drawing colors and pens, and converts millimetres to hundredths of an inch. Both
''' pens are built once in the shared constructor, and every call returns that same Pen instance.
''' Callers therefore share them, and a change to one, such as its width, is seen everywhere. Each
''' color property returns a new Color value.
''' </summary>
Public Class ColorLib

    Public Shared ReadOnly Property NormalColor() As Color
        Get
            Return Color.FromArgb(100, 100, 100)
        End Get
    End Property

    Public Shared ReadOnly Property ZimmerColor() As Color
        Get
            Return Color.DarkBlue
        End Get
    End Property

    Public Shared ReadOnly Property HeadLineColor() As Color
        Get
            Return Color.DarkBlue
        End Get
    End Property

    Public Shared ReadOnly Property WarningColor() As Color
        Get
            Return Color.FromArgb(180, 100, 100)
        End Get
    End Property

    Public Shared ReadOnly Property WarningColor1() As Color
        Get
            Return Color.LimeGreen
        End Get
    End Property

    Public Shared ReadOnly Property WarningColor2() As Color
        Get
            Return Color.LightBlue
        End Get
    End Property

    Public Shared ReadOnly Property VisualBorderColor() As Color
        Get
            Return Color.FromArgb(127, 157, 185)
        End Get
    End Property

    Public Shared ReadOnly Property LinePen() As Pen
        Get
            Return m_LinePen
        End Get
    End Property


    Public Shared ReadOnly Property ControlBorderPen() As Pen
        Get
            Return m_ControlBorderPen
        End Get
    End Property

    ''' <summary>
    ''' Set only by the shared constructor, which runs before any shared member is used, so LinePen
    ''' and ControlBorderPen never return Nothing.
    ''' </summary>
    Private Shared m_LinePen As Pen
    Private Shared m_ControlBorderPen As Pen

    Shared Sub New()
        m_LinePen = New Pen(Color.LightGray)
        m_LinePen.DashStyle = Drawing2D.DashStyle.Dash

        m_ControlBorderPen = New Pen(VisualBorderColor)
    End Sub

    ''' <summary>
    ''' Divides by 25.4 mm per inch and multiplies by 100, giving hundredths of an inch: 25.4 mm
    ''' gives 100, and 10 mm gives about 39.37.
    ''' </summary>
    Public Shared Function MillimeterToPageUnit(ByVal Millimeter As Single) As Single
        Return Millimeter / 25.4F * 100.0F
    End Function

    ''' <summary>
    ''' Gives the same result as MillimeterToPageUnit, since dividing by 0.254 equals dividing by
    ''' 25.4 and multiplying by 100: 50.8 mm gives 200.
    ''' </summary>
    Public Shared Function MillimeterToZoll(ByVal Millimeter As Single) As Single
        Return Millimeter / 0.254F
    End Function

    Public Shared Function MillimeterRectToZoll(ByVal MillimeterRect As RectangleF) As RectangleF

        Return New RectangleF(MillimeterToZoll(MillimeterRect.X), _
                    MillimeterToZoll(MillimeterRect.Y), _
                    MillimeterToZoll(MillimeterRect.Width), _
                    MillimeterToZoll(MillimeterRect.Height))

    End Function

End Class
