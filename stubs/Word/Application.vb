' Stand-in for Word's interop assembly (Microsoft.Office.Interop.Word): Word is not on this machine.
' It keeps a document's text in memory and saves it as RTF, which a word processor opens.

''' <summary>
''' Word itself. There is no window to show, so Visible is only kept.
''' </summary>
Public Class Application
    Private ReadOnly m_Documents As New Documents
    Private m_Visible As Boolean

    Public ReadOnly Property Documents() As Documents
        Get
            Return m_Documents
        End Get
    End Property

    Public WriteOnly Property Visible() As Boolean
        Set(ByVal value As Boolean)
            m_Visible = value
        End Set
    End Property
End Class

Public Class Documents
    ''' <summary>
    ''' The template is a UTF-8 text: every line is a paragraph, and "{{Name}}" marks a bookmark of
    ''' length zero at that place, e.g. "Datum: {{Datum}}".
    ''' </summary>
    Public Function Add(ByVal Template As String) As Document
        Return New Document(IO.File.ReadAllText(Template, Text.Encoding.UTF8))
    End Function
End Class
