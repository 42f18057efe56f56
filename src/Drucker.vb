''' <summary>
''' Base of the print previews. A printer fills Areas in its constructor; PrintPage stacks them on
''' VisiteDruckSite pages within the margins, one page per call.
''' </summary>
Public MustInherit Class Drucker

#Region "Fields"
    ''' <summary>
    ''' Shared, so the printer chosen under "Drucker einrichten" is the one every preview uses.
    ''' </summary>
    Public Shared ReadOnly Druckereinstellungen As New Printing.PrinterSettings

    Protected Shared ReadOnly TextFont As New Font("Arial", 10)
    Protected Shared ReadOnly TitelFont As New Font("Arial", 11, FontStyle.Bold)

    Friend WithEvents Dokument As New Printing.PrintDocument
    Friend Areas As New List(Of PrintArea)
    ''' <summary>
    ''' Index of the first area of the next page.
    ''' </summary>
    Private m_NextArea As Integer = 0
#End Region

    Public Sub New()
        Dokument.PrinterSettings = Druckereinstellungen
        Dim Rand As Integer = CInt(ColorLib.MillimeterToPageUnit(15))
        Dokument.DefaultPageSettings.Margins = New Printing.Margins(Rand, Rand, Rand, Rand)
    End Sub

    Public Sub Seitenansicht_Zeigen()
        Dim Dlg As New PrintPreviewDialog
        Dlg.Document = Dokument
        Dlg.ShowDialog()
    End Sub

#Region "Areas"
    ''' <summary>
    ''' A headline in HeadLineColor, underlined with LinePen.
    ''' </summary>
    Protected Sub AddUeberschrift(ByVal Text As String)
        Areas.Add(New Ueberschrift(Text))
    End Sub

    ''' <summary>
    ''' Adds the strings as one group under a caption line (none if Titel is empty). Nothing is
    ''' added when there are no strings.
    ''' </summary>
    Protected Sub AddGruppe(ByVal Titel As String, ByVal Strings As List(Of ColorString))
        If Strings.Count = 0 Then Exit Sub
        Dim Gruppe As New ColorStringGroup(TextFont)
        If Titel <> "" Then Gruppe.Add(New ColorString(Titel, ColorLib.HeadLineColor))
        For Each CS As ColorString In Strings
            Gruppe.Add(CS)
        Next
        Areas.Add(Gruppe)
    End Sub

    ''' <summary>
    ''' A headline over the strings and a blank line below; nothing when there are no strings.
    ''' </summary>
    Protected Sub AddBlock(ByVal Titel As String, ByVal Strings As List(Of ColorString))
        If Strings.Count = 0 Then Exit Sub
        AddUeberschrift(Titel)
        AddGruppe("", Strings)
        Areas.Add(New EmptyLineArea)
    End Sub

    Private Class Ueberschrift
        Inherits ColorStringGroup

        Public Sub New(ByVal Text As String)
            MyBase.New(TitelFont)
            Add(New ColorString(Text, ColorLib.HeadLineColor))
        End Sub

        ''' <summary>
        ''' Leaves room below the text for the line.
        ''' </summary>
        Public Overrides Function GetNeededHeight(ByVal g As Graphics, ByVal Width As Single) As Single
            Return GetHeight(g, Width) + 5
        End Function

        Public Overrides Sub Print(ByVal g As Graphics, ByVal Left As Single, ByVal Top As Single, ByVal Width As Single)
            MyBase.Print(g, Left, Top, Width)
            Dim y As Single = Top + GetHeight(g, Width) + 2
            g.DrawLine(ColorLib.LinePen, Left, y, Left + Width, y)
        End Sub
    End Class
#End Region

#Region "Printing"
    Private Sub Dokument_BeginPrint(ByVal sender As Object, ByVal e As Printing.PrintEventArgs) Handles Dokument.BeginPrint
        ' The preview and a later print each start again from the first area.
        m_NextArea = 0
    End Sub

    ''' <summary>
    ''' Takes areas until the next one's needed height no longer fits; an area higher than a whole
    ''' page still gets a page of its own, so every call moves on.
    ''' </summary>
    Private Sub Dokument_PrintPage(ByVal sender As Object, ByVal e As Printing.PrintPageEventArgs) Handles Dokument.PrintPage
        Dim Seite As New VisiteDruckSite
        Dim Frei As Single = e.MarginBounds.Height
        Dim Erste As Integer = m_NextArea
        While m_NextArea < Areas.Count
            Dim Hoehe As Single = Areas(m_NextArea).GetNeededHeight(e.Graphics, e.MarginBounds.Width)
            If Hoehe > Frei AndAlso m_NextArea > Erste Then Exit While
            Seite.AddArea(Hoehe, Areas(m_NextArea))
            Frei -= Hoehe
            m_NextArea += 1
        End While
        Seite.Print(e.Graphics, e.MarginBounds.Top, e.MarginBounds.Left, e.MarginBounds.Width)
        e.HasMorePages = m_NextArea < Areas.Count
    End Sub
#End Region

End Class
