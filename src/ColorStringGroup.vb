''' <summary>
''' Lays out ColorStrings as wrapped text: every word in the colour of its string, all in the
''' group's font.
''' </summary>
Public Class ColorStringGroup
    Inherits PrintArea

#Region "Fields"

    Protected m_Font As Font
    Protected m_Strings As New List(Of ColorString)
    Protected m_Lines As New List(Of WordLine)

#End Region

#Region "Constructors"

    Public Sub New(ByVal Font As Font)
        m_Font = Font
    End Sub

#End Region

#Region "Methods (public)"

    Public Sub Add(ByVal CS As ColorString)
        m_Strings.Add(CS)
    End Sub

    ''' <summary>
    ''' Lays the strings out for Width; every line is one font height high, so an empty group is 0
    ''' high.
    ''' </summary>
    Public Function GetHeight(ByVal g As Graphics, ByVal Width As Single) As Single
        CreateLines(g, m_Font, Width, GetMaxSize(Width))
        Return m_Lines.Count * m_Font.GetHeight(g)
    End Function

    ''' <summary>
    ''' A string beginning with the bullet Chr(183) starts a new line; other strings go on behind
    ''' the previous one, so a finding's bullet, category and text share one line. The strings are
    ''' broken into words at spaces and line breaks, and a word that would reach past Width goes
    ''' to the next line. A single word wider than Width stays whole on its own line. MaxSize is
    ''' the layout area the words are measured in.
    ''' </summary>
    Public Overridable Sub CreateLines(ByVal g As Graphics, ByVal BaseFont As Font, ByVal Width As Single, ByVal MaxSize As SizeF)
        m_Lines = New List(Of WordLine)
        Dim SpaceWidth As Single = g.MeasureString(" ", BaseFont, MaxSize, ColorStringWord.Format).Width
        Dim Line As WordLine = Nothing
        For Each CS As ColorString In m_Strings
            If Line Is Nothing OrElse (CS.Text.StartsWith(Chr(183)) AndAlso Line.Width > 0) Then
                Line = New WordLine()
                m_Lines.Add(Line)
            End If
            For Each Text As String In CS.Text.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
                Dim Word As New ColorStringWord(Text, CS)
                Word.Measure(g, BaseFont, MaxSize)
                ' Only the word itself has to fit, not the space after it.
                If Line.Width > 0 AndAlso Line.Width + Word.Width - SpaceWidth > Width Then
                    Line = New WordLine()
                    m_Lines.Add(Line)
                End If
                Line.AddWord(Word)
            Next
        Next
    End Sub

    Public Overrides Function GetNeededHeight(ByVal g As Graphics, ByVal Width As Single) As Single
        Return GetHeight(g, Width)
    End Function

    ''' <summary>
    ''' Lays the strings out for Width and draws them line by line from Top. Top may be negative
    ''' (scrolled content); what lies outside the Graphics is clipped.
    ''' </summary>
    Public Overrides Sub Print(ByVal g As Graphics, ByVal Left As Single, ByVal Top As Single, ByVal Width As Single)
        CreateLines(g, m_Font, Width, GetMaxSize(Width))
        Dim LineHeight As Single = m_Font.GetHeight(g)
        Dim t As Single = Top
        For Each Line As WordLine In m_Lines
            Line.Print(g, m_Font, Left, t)
            t += LineHeight
        Next
    End Sub

#End Region

#Region "Methods (private)"

    ''' <summary>
    ''' As wide as the text area; height 0 leaves the height open. A height as small as one line
    ''' can clip the text and measure a word 0 wide. Words are measured without wrapping, so a
    ''' word wider than the area still gets its full width.
    ''' </summary>
    Private Function GetMaxSize(ByVal Width As Single) As SizeF
        Return New SizeF(Width, 0)
    End Function

#End Region

End Class
