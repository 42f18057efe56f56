' Builds, for one patient, two lists of finding categories from the patient's Befunde and a
' keyword list. The first holds mandatory keywords that still have no entry with text; the second
' holds blank entries whose category is not mandatory. The private Refresh runs once, from the
' constructor: it clears and refills both lists and then raises Changed, so the lists reflect the
' data as it was at construction. Keyword and category matching trims both sides and ignores case.
Imports System
Imports System.Collections
Imports Visite.Helper

Public Class AusstehendSammlung

#Region "Members"

#End Region

#Region "Properties"
    ''' <summary>
    ''' Short names of mandatory keywords that have no matching entry with non-blank text, in
    ''' keyword-list order. A short name that appears twice in the keyword list is reported twice.
    ''' </summary>
    Private m_AusstehendePflichtBefunde As Generic.List(Of String)
    Public ReadOnly Property AusstehendePflichtBefunde() As Generic.List(Of String)
        Get
            Return m_AusstehendePflichtBefunde
        End Get
    End Property

    Private m_LeerBefunde As Generic.List(Of String)
    Public ReadOnly Property LeerBefunde() As Generic.List(Of String)
        Get
            Return m_LeerBefunde
        End Get
    End Property

    Private WithEvents m_Befunde As BefundTextEintragsListe
    Private WithEvents m_UStichworte As BefundStichwortListe
#End Region

#Region "Constructors"
    Public Sub New(ByVal Pat As Patient, ByVal UStichworte As BefundStichwortListe)
        MyBase.New()
        m_AusstehendePflichtBefunde = New Generic.List(Of String)
        m_LeerBefunde = New Generic.List(Of String)
        m_Befunde = Pat.Befunde
        m_UStichworte = UStichworte
        Refresh()
    End Sub
#End Region

#Region "Methods"

    Private Sub Refresh()
        m_AusstehendePflichtBefunde.Clear()
        m_LeerBefunde.Clear()
        Dim PflichtBSt As String
        Dim Gefunden As Boolean
        Dim DatumText As String
        Dim LookFor As String
        Dim BaseDate As Date

        ' These are parallel lists: trimmed short names for reporting, and their lowercased form
        ' for the case-insensitive lookup in the second pass.
        Dim PflichtBSts As Generic.List(Of String) = New Generic.List(Of String)
        Dim PflichtBStsLower As Generic.List(Of String) = New Generic.List(Of String)
        For Each Bst As BefundStichwort In m_UStichworte
            If Bst.IstPflichtUntersuchung Then
                PflichtBSts.Add(Bst.KurzWort.Trim)
                PflichtBStsLower.Add(Bst.KurzWort.Trim.ToLower)
            End If
        Next

        For Each PflichtBSt In PflichtBSts

            LookFor = PflichtBSt.ToLower.Trim
            Gefunden = False
            For Each bfs As BefundTextEintrag In m_Befunde
                If _
                bfs.Kategorie.Trim.ToLower = LookFor AndAlso _
                Not bfs.Text.Trim = "" _
                Then
                    Gefunden = True
                    Exit For
                End If
            Next
            If Not Gefunden Then
                m_AusstehendePflichtBefunde.Add(PflichtBSt)
            End If
        Next

        ' Entries dated before 1 Jan 1860, such as an unset Date, are listed by category alone.
        ' Later ones get the day and month in front: a blank "Gastro" entry dated 5 March becomes
        ' " 5.3. Gastro", with a leading space.
        BaseDate = New Date(1860, 1, 1)
        For Each bfs As BefundTextEintrag In m_Befunde
            If Not bfs.Text.Trim = "" Then
                ' hier keiner Aktion
            ElseIf PflichtBStsLower.Contains(bfs.Kategorie.Trim.ToLower) Then
                ' obligatorischer Befund auch hier keine Aktion
            Else
                If bfs.Datum < BaseDate Then
                    DatumText = ""
                Else
                    DatumText = " " + Format(bfs.Datum, "d.M.")
                End If
                If DatumText = "" Then
                    m_LeerBefunde.Add(bfs.Kategorie.Trim)
                Else
                    m_LeerBefunde.Add(DatumText + " " + bfs.Kategorie.Trim)
                End If
            End If
        Next
        RaiseEvent Changed()
    End Sub
#End Region

#Region "Events"
    Public Event Changed()
#End Region

End Class
