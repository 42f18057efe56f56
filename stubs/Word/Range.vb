' Stand-in for Word's interop assembly (Microsoft.Office.Interop.Word): Word is not on this machine.
' A range is a stretch of a document's text from Start up to (not including) its end.

Public Enum WdCollapseDirection
    wdCollapseEnd = 0
End Enum

''' <summary>
''' Every range follows the changes of its document's text (see Document.Ersetzen).
''' </summary>
Public Class Range
    Private ReadOnly m_Doc As Document
    Private m_Start As Integer
    Private m_Ende As Integer

    Friend Sub New(ByVal Doc As Document, ByVal Start As Integer, ByVal Ende As Integer)
        m_Doc = Doc
        m_Start = Start
        m_Ende = Ende
        Doc.Bereiche.Add(Me)
    End Sub

    Public ReadOnly Property Start() As Integer
        Get
            Return m_Start
        End Get
    End Property

    Friend ReadOnly Property Ende() As Integer
        Get
            Return m_Ende
        End Get
    End Property

    Friend ReadOnly Property Doc() As Document
        Get
            Return m_Doc
        End Get
    End Property

    ''' <summary>
    ''' Replaces the range's text; the range then covers the new text.
    ''' </summary>
    Public WriteOnly Property Text() As String
        Set(ByVal value As String)
            m_Doc.Ersetzen(Me, value)
        End Set
    End Property

    Public Sub Collapse(ByVal Direction As WdCollapseDirection)
        If Direction = WdCollapseDirection.wdCollapseEnd Then m_Start = m_Ende Else m_Ende = m_Start
    End Sub

    Public ReadOnly Property Font() As Font
        Get
            Return New Font(Me)
        End Get
    End Property

    ''' <summary>
    ''' The document's bookmarks: Add puts the new one there, as in Word.
    ''' </summary>
    Public ReadOnly Property Bookmarks() As Bookmarks
        Get
            Return m_Doc.Bookmarks
        End Get
    End Property

    Public ReadOnly Property Tables() As Tables
        Get
            Return New Tables(m_Doc)
        End Get
    End Property

    Public ReadOnly Property ParagraphFormat() As ParagraphFormat
        Get
            Return New ParagraphFormat(Me)
        End Get
    End Property

    Public ReadOnly Property ListFormat() As ListFormat
        Get
            Return New ListFormat(Me)
        End Get
    End Property

    Friend Sub Setzen(ByVal Start As Integer, ByVal Ende As Integer)
        m_Start = Start
        m_Ende = Ende
    End Sub

    ''' <summary>
    ''' Follows the replacement of S..E by text Delta characters longer.
    ''' </summary>
    Friend Sub Verschieben(ByVal S As Integer, ByVal E As Integer, ByVal Delta As Integer)
        m_Start = Stelle(m_Start, S, E, Delta)
        m_Ende = Stelle(m_Ende, S, E, Delta)
    End Sub

    Private Shared Function Stelle(ByVal P As Integer, ByVal S As Integer, ByVal E As Integer, ByVal Delta As Integer) As Integer
        If P <= S Then Return P
        If P >= E Then Return P + Delta
        Return S
    End Function
End Class

Public Class Font
    Private ReadOnly m_Range As Range

    Friend Sub New(ByVal Range As Range)
        m_Range = Range
    End Sub

    ''' <summary>
    ''' Any value but 0 makes the range's characters bold, as Word's True (-1) does.
    ''' </summary>
    Public WriteOnly Property Bold() As Integer
        Set(ByVal value As Integer)
            For i As Integer = m_Range.Start To m_Range.Ende - 1
                m_Range.Doc.Zeichen(i).Fett = (value <> 0)
            Next
        End Set
    End Property
End Class

Public Class ParagraphFormat
    Private ReadOnly m_Range As Range

    Friend Sub New(ByVal Range As Range)
        m_Range = Range
    End Sub

    ''' <summary>
    ''' Points of space above each paragraph that the range touches.
    ''' </summary>
    Public WriteOnly Property SpaceBefore() As Single
        Set(ByVal value As Single)
            For Each Marke As Integer In m_Range.Doc.Absatzmarken(m_Range.Start, m_Range.Ende)
                m_Range.Doc.Zeichen(Marke).AbstandVor = value
            Next
        End Set
    End Property
End Class

Public Class ListFormat
    Private ReadOnly m_Range As Range

    Friend Sub New(ByVal Range As Range)
        m_Range = Range
    End Sub

    ''' <summary>
    ''' Puts a bullet in front of each paragraph that the range touches.
    ''' </summary>
    Public Sub ApplyBulletDefault()
        For Each Marke As Integer In m_Range.Doc.Absatzmarken(m_Range.Start, m_Range.Ende)
            m_Range.Doc.Zeichen(Marke).Aufzaehlung = True
        Next
    End Sub
End Class
