' Stand-in for Word's interop assembly (Microsoft.Office.Interop.Word): Word is not on this machine.

''' <summary>
''' The document's bookmarks in the order of their places in the text. Item counts from 1, and
''' For Each runs over a copy, so bookmarks added meanwhile are not visited.
''' </summary>
Public Class Bookmarks
    Implements IEnumerable

    Private ReadOnly m_Doc As Document
    Private ReadOnly m_Liste As New List(Of Bookmark)
    Private m_ShowHidden As Boolean

    Friend Sub New(ByVal Doc As Document)
        m_Doc = Doc
    End Sub

    ''' <summary>
    ''' As in Word, names beginning with "_" are hidden bookmarks and only counted with ShowHidden.
    ''' </summary>
    Public WriteOnly Property ShowHidden() As Boolean
        Set(ByVal value As Boolean)
            m_ShowHidden = value
        End Set
    End Property

    ''' <summary>
    ''' Sorted by start; bookmarks at the same place keep the order in which they were added.
    ''' </summary>
    Private Function Reihe() As List(Of Bookmark)
        Return (From B As Bookmark In m_Liste Where m_ShowHidden OrElse Not B.Name.StartsWith("_") Order By B.Bereich.Start).ToList
    End Function

    Public Function Item(ByVal Index As Integer) As Bookmark
        Return Reihe()(Index - 1)
    End Function

    Public Function Add(ByVal Name As String, ByVal Range As Range) As Bookmark
        Dim Neu As New Bookmark(Name, New Range(m_Doc, Range.Start, Range.Ende))
        m_Liste.Add(Neu)
        Return Neu
    End Function

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Reihe().GetEnumerator
    End Function
End Class

Public Class Bookmark
    Private ReadOnly m_Name As String
    Friend ReadOnly Bereich As Range

    Friend Sub New(ByVal Name As String, ByVal Bereich As Range)
        m_Name = Name
        Me.Bereich = Bereich
    End Sub

    Public ReadOnly Property Name() As String
        Get
            Return m_Name
        End Get
    End Property

    ''' <summary>
    ''' A new range on the bookmark's text: writing through it leaves the bookmark where it is.
    ''' </summary>
    Public ReadOnly Property Range() As Range
        Get
            Return New Range(Bereich.Doc, Bereich.Start, Bereich.Ende)
        End Get
    End Property
End Class
