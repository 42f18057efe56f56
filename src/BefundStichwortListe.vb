' A list of findings keywords that keeps three lookups derived from the short names: an
' autocomplete collection, a lowercased list and an as-written list. The default constructor seeds
' seven keywords, of which only "Sono" is mandatory and shown in the overview; the XML constructor
' reads the keywords from child nodes. ReCreateCommonLists rebuilds the lookups after construction
' and after each accepted edit, and Edit then raises Changed so dependent views can recompute.
Imports System.Xml
Imports System.Windows.Forms

Public Class BefundStichwortListe
    Inherits Generic.List(Of BefundStichwort)

#Region "Constructors"

    Public Sub New()
        MyBase.New()
        m_AutoCompleteCollection = New AutoCompleteStringCollection()
        Me.Add(New BefundStichwort("Abdomensonografie", "Sono", True, True))
        Me.Add(New BefundStichwort("Sonografie der Schilddrüse", "Sono SD", False, False))
        Me.Add(New BefundStichwort("Röntgen-Thorax", "Rö Thorax", False, False))
        Me.Add(New BefundStichwort("Gastroskopie", "Gastro", False, False))
        Me.Add(New BefundStichwort("Coloskopie", "Colo", False, False))
        Me.Add(New BefundStichwort("Endosonografie", "EndoSono", False, False))
        Me.Add(New BefundStichwort("Endoskopische Retrograde Cholangio-Pankreatikografie", "ERCP", False, False))

        ReCreateCommonLists()
    End Sub 'New

    ''' <summary>
    ''' Only child elements named BefundStichwort are read, in document order; other children are
    ''' ignored.
    ''' </summary>
    Public Sub New(ByVal xKn As XmlNode)
        MyBase.New()
        m_AutoCompleteCollection = New AutoCompleteStringCollection()
        For Each Nd As XmlNode In xKn.ChildNodes
            If Nd.Name = "BefundStichwort" Then
                Me.Add(New BefundStichwort(Nd))
            End If
        Next
        ReCreateCommonLists()
    End Sub 'New
#End Region

#Region "Properties"
    Private m_ShortWordsLower As Generic.List(Of String)
    Public ReadOnly Property ShortWordsLower() As Generic.List(Of String)
        Get
            Return m_ShortWordsLower
        End Get
    End Property

    Private m_ShortWordsNormal As Generic.List(Of String)
    Public ReadOnly Property ShortWordsNormal() As Generic.List(Of String)
        Get
            Return m_ShortWordsNormal
        End Get
    End Property

    Private m_AutoCompleteCollection As AutoCompleteStringCollection
    Public ReadOnly Property AutoCompleteCollection() As AutoCompleteStringCollection
        Get
            Return m_AutoCompleteCollection
        End Get
    End Property

#End Region

#Region "Private Methods"
    ''' <summary>
    ''' The three lookups are snapshots in list order. Items added or removed through the inherited
    ''' List methods do not appear in them until this runs again.
    ''' </summary>
    Private Sub ReCreateCommonLists()
        m_AutoCompleteCollection = New AutoCompleteStringCollection
        m_ShortWordsLower = New Generic.List(Of String)
        m_ShortWordsNormal = New Generic.List(Of String)
        For Each Bst As BefundStichwort In Me
            m_AutoCompleteCollection.Add(Bst.KurzWort)
            m_ShortWordsLower.Add(Bst.KurzWort.ToLower)
            m_ShortWordsNormal.Add(Bst.KurzWort)
        Next
    End Sub
#End Region

#Region "Methods"
    ''' <summary>
    ''' This list is replaced by the editor's items, in their listed order, only when the editor
    ''' returns OK. On cancel it is left as is, and the dialog is disposed either way.
    ''' </summary>
    Public Sub Edit()
        Dim Ed As New frm_BefundStichwortEditor(Me)
        If Ed.ShowDialog() = DialogResult.OK Then
            Me.Clear()
            For Each S As BefundStichwort In Ed.ListBoxStichworte.Items
                Me.Add(S)
            Next
            ReCreateCommonLists()
            RaiseEvent Changed()
        End If
        Ed.Dispose()
    End Sub

    ''' <summary>
    ''' Adds and selects a new keyword that has the given short name and the placeholder long word.
    ''' It becomes part of this list only if the dialog is confirmed.
    ''' </summary>
    Public Sub Edit(ByVal NewWord As String)
        Dim Ed As New frm_BefundStichwortEditor(Me)
        Dim N As New BefundStichwort
        N.KurzWort = NewWord
        Ed.ListBoxStichworte.Items.Add(N)
        Ed.ListBoxStichworte.SelectedItem = N
        If Ed.ShowDialog() = DialogResult.OK Then
            Me.Clear()
            For Each S As BefundStichwort In Ed.ListBoxStichworte.Items
                Me.Add(S)
            Next
            ReCreateCommonLists()
            RaiseEvent Changed()
        End If
        Ed.Dispose()
    End Sub

    ''' <summary>
    ''' Writes one BefundStichwort element per keyword, which is the form the XmlNode constructor
    ''' reads back.
    ''' </summary>
    Public Sub Write_XML(ByVal Writer As XmlTextWriter)
        For Each Bst As BefundStichwort In Me
            Writer.WriteStartElement("BefundStichwort")
            Bst.WriteXML(Writer)
            Writer.WriteEndElement()
        Next
    End Sub
#End Region

#Region "Events"
    Public Event Changed()
#End Region
End Class
