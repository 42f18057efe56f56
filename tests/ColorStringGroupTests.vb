''' <summary>
''' Checks how colour strings from entry lists are measured and drawn. Lists are filled through
''' their trailing blank row, and their colour strings are added to a group. The group's GetHeight
''' divided by the font's line height gives a line count, measured on the Graphics of a small
''' bitmap. One test renders a ColorStringPainter to a bitmap and reads the drawn colour back band
''' by band.
''' </summary>
Public Class ColorStringGroupTests

    ' The summary boxes' own font.
    Private ReadOnly m_Font As Font = Control.DefaultFont
    ''' <summary>
    ''' This Graphics is used only to measure text, so the bitmap's size does not matter.
    ''' </summary>
    Private ReadOnly m_Graphics As Graphics = Graphics.FromImage(New Bitmap(10, 10))

    ''' <summary>
    ''' Fills a list as the editor does: each entry typed into the trailing blank row.
    ''' </summary>
    Private Function Diagnosen(ByVal ParamArray Texts As String()) As TextEintragsListe
        Dim List As New TextEintragsListe()
        For Each Text As String In Texts
            List(List.Count - 1).Text = Text
            List(List.Count - 1).ValidateText()
        Next
        Return List
    End Function

    Private Function Lines(ByVal Group As ColorStringGroup, ByVal Width As Single) As Single
        Return Group.GetHeight(m_Graphics, Width) / m_Font.GetHeight(m_Graphics)
    End Function

    Private Function GroupOf(ByVal Group As ColorStringGroup, ByVal List As ITempItemList) As ColorStringGroup
        For Each CS As ColorString In List.GetColorStrings()
            Group.Add(CS)
        Next
        Return Group
    End Function

    <Fact>
    Public Sub PainterShowsImportantEntryInWarningColour()
        Dim List As TextEintragsListe = Diagnosen("Diabetes mellitus", "Niereninsuffizienz")
        List(1).Wichtig = True
        Dim Painter As New ColorStringPainter()
        Painter.Size = New Size(300, 100)
        Painter.Source = List
        Dim Bmp As New Bitmap(300, 100)
        Painter.DrawToBitmap(Bmp, New Rectangle(0, 0, 300, 100))

        ' Each line's darkest pixel is the colour its words are drawn in.
        Dim LineHeight As Integer = CInt(m_Font.GetHeight(m_Graphics))
        ' Bands start one pixel down and are one font height tall. The first line must be in the
        ' normal colour and the important second entry in the warning colour. The third band holds
        ' no text, so its darkest pixel stays white.
        Assert.Equal(ColorLib.NormalColor.ToArgb(), DarkestIn(Bmp, 1, LineHeight).ToArgb())
        Assert.Equal(ColorLib.WarningColor.ToArgb(), DarkestIn(Bmp, 1 + LineHeight, LineHeight).ToArgb())
        Assert.Equal(Color.White.ToArgb(), DarkestIn(Bmp, 1 + 2 * LineHeight, LineHeight).ToArgb())
    End Sub

    Private Function DarkestIn(ByVal Bmp As Bitmap, ByVal Top As Integer, ByVal Height As Integer) As Color
        Dim Result As Color = Color.White
        For y As Integer = Top To Top + Height - 1
            ' Only columns 2 to 250 are scanned, and a pixel replaces the result only when it is
            ' darker.
            For x As Integer = 2 To 250
                Dim c As Color = Bmp.GetPixel(x, y)
                If c.GetBrightness() < Result.GetBrightness() Then Result = c
            Next
        Next
        Return Result
    End Function

    <Fact>
    Public Sub EntriesWrapAtNarrowWidth()
        Dim Group As ColorStringGroup = GroupOf(New ColorStringGroup(m_Font), Diagnosen("Diabetes mellitus Typ 2", "Arterielle Hypertonie"))
        ' Two short entries take one line each at width 1000, while at 80 at least one must wrap.
        Assert.Equal(2, Lines(Group, 1000))
        Assert.True(Lines(Group, 80) > 2)
        ' An empty group has zero height, so zero lines.
        Assert.Equal(0, Lines(New ColorStringGroup(m_Font), 1000))
    End Sub

    <Fact>
    Public Sub FindingKeepsBulletCategoryAndTextOnOneLine()
        Dim Befunde As New BefundTextEintragsListe()
        Befunde(0).Kategorie = "Sono"
        Befunde(0).Text = "Leber unauffällig"
        ' ValidateForNewItem takes in the first finding, after which Befunde(1) is the row for the
        ' second.
        Befunde.ValidateForNewItem()
        Befunde(1).Kategorie = "Rö"
        Befunde(1).Text = "Thorax frei"
        ' Each finding's bullet, category and text share a line, so two findings give exactly two
        ' lines.
        Assert.Equal(2, Lines(GroupOf(New ColorStringGroup(m_Font), Befunde), 1000))
    End Sub

    <Fact>
    Public Sub LineGroupNeverBreaksAString()
        Dim Group As ColorStringGroup = GroupOf(New ColorStringLineGroup(m_Font), Diagnosen("Diabetes mellitus Typ 2", "Arterielle Hypertonie"))
        Assert.Equal(2, Lines(Group, 1000))
        ' At width 20 no string fits, yet a line group still counts one line per string instead of
        ' wrapping.
        Assert.Equal(2, Lines(Group, 20))
    End Sub

End Class
