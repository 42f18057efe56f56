''' <summary>
''' Draws a patient's master data into a cached bitmap: name, birth date and age, admission and
''' discharge, days in hospital, and a list of doctors. OnPaint builds the bitmap only when none is
''' cached and otherwise just copies it to the screen. Setting Source, resizing, and the patient's
''' Changed event each dispose the cache and invalidate the control, so the next paint redraws from
''' current data at the current size. Dates not later than 1860-01-01 are treated as unset and are
''' left blank.
''' </summary>
Public Class StammdatenControl
    Private WithEvents m_Source As Patient
    ''' <summary>
    ''' Cached rendering of the whole control. Disposing it and setting it to Nothing forces a full
    ''' redraw on the next paint.
    ''' </summary>
    Private m_BMP As Bitmap

    ''' <summary>
    ''' Because m_Source is declared WithEvents, assigning it moves the Changed subscription to the
    ''' new patient. Assigning Nothing leaves only a white, bordered control.
    ''' </summary>
    Public WriteOnly Property Source() As Patient
        Set(ByVal Value As Patient)
            m_Source = Value
            If m_BMP IsNot Nothing Then m_BMP.Dispose()
            m_BMP = Nothing
            Invalidate()
        End Set
    End Property


#Region " Windows Form Designer generated code "


    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        SetStyle(ControlStyles.AllPaintingInWmPaint _
                Or ControlStyles.DoubleBuffer _
                Or ControlStyles.UserPaint, True)
    End Sub

#End Region

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        If m_BMP Is Nothing Then

            ' The bitmap takes the size at paint time, which is why Resize has to discard it.
            m_BMP = New Bitmap(Width, Height)
            Dim G As Graphics = Graphics.FromImage(m_BMP)
            With G
                .Clear(Color.White)
                If Not m_Source Is Nothing Then
                    Dim BrushText As SolidBrush = Brushes.Black
                    Dim BrushDescription As SolidBrush = Brushes.Gray
                    Dim Fnt As Font = Font
                    G.DrawString("Name, Vorname", Fnt, BrushDescription, 4.0F, 4.0F)
                    G.DrawString(m_Source.Nachname & ", " & m_Source.Vorname, Fnt, BrushText, 12.0F, 18.0F)
                    G.DrawString("Geburtsdatum", Fnt, BrushDescription, 4.0F, 34.0F)
                    G.DrawString("Alter", Fnt, BrushDescription, 4.0F, 48.0F)
                    Dim NullDate As New Date(1860, 1, 1)
                    If m_Source.Geburtsdatum > NullDate Then
                        ' DateDiff by year counts calendar-year boundaries crossed, so a year is
                        ' taken off while this year's birthday is still to come.
                        Dim Alter As Integer = DateDiff(DateInterval.Year, m_Source.Geburtsdatum, Date.Today)
                        If m_Source.Geburtsdatum.AddYears(Alter) > Date.Today Then Alter -= 1
                        G.DrawString(m_Source.Geburtsdatum.ToShortDateString, Fnt, BrushText, 78.0F, 34.0F)
                        G.DrawString(Alter.ToString & " Jahre", Fnt, BrushText, 78.0F, 48.0F)
                    End If
                    G.DrawLine(Pens.LightBlue, 4, 64, Width - 4, 64)
                    G.DrawString("Aufnahme", Fnt, BrushDescription, 4.0F, 78.0F)
                    If m_Source.Aufnahmedatum > NullDate Then
                        G.DrawString(m_Source.Aufnahmedatum.ToShortDateString, Fnt, BrushText, 78.0F, 78.0F)
                    End If
                    If m_Source.Entlassungsdatum > NullDate Then
                        G.DrawString("Entlassung", Fnt, BrushDescription, 4.0F, 94.0F)
                        G.DrawString(m_Source.Entlassungsdatum.ToShortDateString, Fnt, BrushText, 78.0F, 94.0F)
                    Else
                        ' With no actual discharge, a planned discharge is shown instead, on its
                        ' own line below the longer caption. If neither date is set, only the
                        ' caption appears.
                        If m_Source.Vorgeseheneentlassung > NullDate Then
                            G.DrawString("Vorgesehene Entlassung", Fnt, BrushDescription, 4.0F, 94.0F)
                            G.DrawString(m_Source.Vorgeseheneentlassung.ToShortDateString, Fnt, BrushDescription, 94.0F, 108.0F)
                        Else
                            G.DrawString("Entlassung", Fnt, BrushDescription, 4.0F, 94.0F)
                        End If
                    End If
                    G.DrawString("Tage stationär", Fnt, BrushDescription, 4.0F, 124.0F)
                    ' -1 means "no admission date" and suppresses the number. Without a discharge
                    ' date the count runs to today, so a patient admitted ten days ago shows 10.
                    Dim Tage As Integer = -1
                    If m_Source.Aufnahmedatum > NullDate Then
                        If m_Source.Entlassungsdatum > NullDate Then
                            Tage = DateDiff(DateInterval.Day, m_Source.Aufnahmedatum, m_Source.Entlassungsdatum)
                        Else
                            Tage = DateDiff(DateInterval.Day, m_Source.Aufnahmedatum, Date.Today)
                        End If
                    End If
                    If Tage > -1 Then
                        G.DrawString(Tage.ToString, Fnt, BrushDescription, 78.0F, 124.0F)
                    End If
                    G.DrawLine(Pens.LightBlue, 4, 138, Width - 4, 138)
                    G.DrawString("Ärzte", Fnt, BrushDescription, 4.0F, 154.0F)
                    ' Each doctor gets one 14-pixel row from x = 12 to the right edge, cut off
                    ' with an ellipsis. The area is moved down before each draw, so the first
                    ' doctor lands at y = 168, just below the caption.
                    Dim Area As New RectangleF(12.0F, 154.0F, Width - 12, 14.0F)
                    Dim Format As New StringFormat(StringFormat.GenericDefault)
                    Format.Trimming = StringTrimming.EllipsisCharacter
                    For Each Lbl In m_Source.XMLPart.Aerzte
                        Area.Offset(0.0F, 14.0F)
                        G.DrawString(Lbl.KurzText, Fnt, BrushDescription, Area, Format)
                    Next
                    Format.Dispose()
                End If
                ' The border is drawn last so that no text covers it, including when there is no
                ' patient.
                ControlPaint.DrawVisualStyleBorder(G, New Rectangle(0, 0, Width - 1, Height - 1))
            End With
            G.Dispose()
        End If
        e.Graphics.DrawImage(m_BMP, 0, 0)
    End Sub

    ''' <summary>
    ''' A cached bitmap keeps its old size, so it is dropped and rebuilt at the new size.
    ''' </summary>
    Private Sub StammdatenControl_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        If m_BMP IsNot Nothing Then m_BMP.Dispose()
        m_BMP = Nothing
        Invalidate()
    End Sub

    ''' <summary>
    ''' Redraws with the patient's changed values on the next paint.
    ''' </summary>
    Private Sub m_Source_Changed() Handles m_Source.Changed
        If m_BMP IsNot Nothing Then m_BMP.Dispose()
        m_BMP = Nothing
        Invalidate()
    End Sub

End Class
