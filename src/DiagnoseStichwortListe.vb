' A list of diagnosis keywords with an autocomplete collection of their words. It is either seeded
' with four defaults or read from XML child nodes named DiagnoseStichwort. ReCreateCommonLists
' rebuilds the collection after construction and after an accepted edit, and Write_XML writes each
' keyword as its own element.
Imports System.Windows.Forms
Imports System.Xml

Public Class DiagnoseStichwortListe
    Inherits Generic.List(Of DiagnoseStichwort)

#Region "Constructors"

    Public Sub New()
        MyBase.New()
        m_AutoCompleteCollection = New AutoCompleteStringCollection()
        Me.Add(New DiagnoseStichwort("Arterielle Hypertonie"))
        Me.Add(New DiagnoseStichwort("Diabetes mellitus Typ IIb"))
        Me.Add(New DiagnoseStichwort("Koronare Herzkrankheit"))
        Me.Add(New DiagnoseStichwort("Niereninsuffizienz im Stadium der kompensierten Retention"))
        ReCreateCommonLists()
    End Sub 'New

    Public Sub New(ByVal xKn As XmlNode)
        MyBase.New()
        m_AutoCompleteCollection = New AutoCompleteStringCollection()
        For Each Nd As XmlNode In xKn.ChildNodes
            If Nd.Name = "DiagnoseStichwort" Then
                Me.Add(New DiagnoseStichwort(Nd))
            End If
        Next
        ReCreateCommonLists()
    End Sub 'New
#End Region

#Region "Properties"

    Private m_AutoCompleteCollection As AutoCompleteStringCollection
    Public ReadOnly Property AutoCompleteCollection() As AutoCompleteStringCollection
        Get
            Return m_AutoCompleteCollection
        End Get
    End Property

#End Region

#Region "Private Methods"
    ''' <summary>
    ''' The collection is a snapshot: changes made through the inherited List methods are not
    ''' reflected until this runs again.
    ''' </summary>
    Private Sub ReCreateCommonLists()
        m_AutoCompleteCollection = New AutoCompleteStringCollection
        For Each Stichwort As DiagnoseStichwort In Me
            m_AutoCompleteCollection.Add(Stichwort.Wort)
        Next
    End Sub
#End Region

#Region "Methods"
    ''' <summary>
    ''' On OK, the list is rebuilt from the editor's Source entries in order: each non-empty text
    ''' entry becomes a new keyword and empty ones are dropped. On cancel nothing changes. The
    ''' dialog is disposed either way.
    ''' </summary>
    Public Sub Edit()
        Dim Ed As New frm_DiagnoseStichwortEditor(Me)
        If Ed.ShowDialog() = DialogResult.OK Then
            Me.Clear()
            For Each Eintrag As EinfachTextEintrag In Ed.Source
                If Not Eintrag.IsEmpty Then
                    Me.Add(New DiagnoseStichwort(Eintrag.Text))
                End If
            Next
            ReCreateCommonLists()
            RaiseEvent Changed()
        End If
        Ed.Dispose()
    End Sub

    Public Sub Write_XML(ByVal Writer As XmlTextWriter)
        For Each Stichwort As DiagnoseStichwort In Me
            Writer.WriteStartElement("DiagnoseStichwort")
            Stichwort.WriteXML(Writer)
            Writer.WriteEndElement()
        Next
    End Sub
#End Region

#Region "Events"
    Public Event Changed()
#End Region

End Class
