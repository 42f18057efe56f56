''' <summary>
''' One line of a ColorStringGroup: its words, placed one after another from the left.
''' </summary>
Public Class WordLine

#Region "Fields"

    Private m_Words As New List(Of ColorStringWord)
    Private m_Width As Single = 0

#End Region

#Region "Constructors"

    Public Sub New()
    End Sub

#End Region

#Region "Properties"

    ''' <summary>
    ''' Sum of the measured word widths, so the point where the next word would start.
    ''' </summary>
    Public ReadOnly Property Width() As Single
        Get
            Return m_Width
        End Get
    End Property

#End Region

#Region "Methods (public)"

    ''' <summary>
    ''' Places the word behind the words already on the line. An unmeasured word (Width 0) adds
    ''' no space.
    ''' </summary>
    Public Sub AddWord(ByVal Word As ColorStringWord)
        Word.Left = m_Width
        m_Width += Word.Width
        m_Words.Add(Word)
    End Sub

    Public Sub Print(ByVal g As Graphics, ByVal Font As Font, ByVal Left As Single, ByVal Top As Single)
        For Each Word As ColorStringWord In m_Words
            Word.Print(g, Font, Left, Top)
        Next
    End Sub

#End Region

End Class
