' Sorts a patient's findings into yesterday, today and tomorrow lists by their date, keeping only
' categories whose keyword is flagged GHMAnzeige. It also adds "Entlassung" for the planned
' discharge date. The private Refresh runs once, from the constructor: it clears the three lists,
' refills them and raises Changed. The three days are taken from Date.Today at the time Refresh
' runs, and only the date part of each value is compared.
Imports System
Imports System.Collections
Imports Visite.Helper

Public Class GesternHeuteMorgenSammlung

#Region "Members"

#End Region

#Region "Properties"
    Private m_Gestern As Generic.List(Of String)
    Public ReadOnly Property Gestern() As Generic.List(Of String)
        Get
            Return m_Gestern
        End Get
    End Property

    Private m_Heute As Generic.List(Of String)
    Public ReadOnly Property Heute() As Generic.List(Of String)
        Get
            Return m_Heute
        End Get
    End Property

    Private m_Morgen As Generic.List(Of String)
    Public ReadOnly Property Morgen() As Generic.List(Of String)
        Get
            Return m_Morgen
        End Get
    End Property
    ''' <summary>
    ''' m_Patient supplies both the findings and the planned discharge date.
    ''' </summary>
    Private WithEvents m_Patient As Patient
    Private WithEvents m_Befunde As BefundTextEintragsListe
    Private WithEvents m_UStichworte As BefundStichwortListe
#End Region

#Region "Constructors"
    Public Sub New(ByVal Pat As Patient, ByVal UStichworte As BefundStichwortListe)
        MyBase.New()
        m_Gestern = New Generic.List(Of String)
        m_Heute = New Generic.List(Of String)
        m_Morgen = New Generic.List(Of String)
        m_Patient = Pat
        m_Befunde = Pat.Befunde
        m_UStichworte = UStichworte
        Refresh()
    End Sub

#End Region

#Region "Methods"

    Private Sub Refresh()
        Dim date_today As Date = Date.Today
        Dim date_yesterday As Date = Date.Today.AddDays(-1)
        Dim date_tomorrow As Date = Date.Today.AddDays(1)
        m_Heute.Clear()
        m_Gestern.Clear()
        m_Morgen.Clear()
        ' These hold the keywords flagged GHMAnzeige.
        ' Blank short names are skipped, so a blank category never matches.
        Dim GHMBSts As Generic.List(Of String) = New Generic.List(Of String)
        Dim GHMBStsLower As Generic.List(Of String) = New Generic.List(Of String)
        Dim dte As Date
        For Each Bst As BefundStichwort In m_UStichworte
            If _
            Bst.GHMAnzeige AndAlso _
            Not Bst.KurzWort.Trim = "" _
            Then
                GHMBSts.Add(Bst.KurzWort.Trim)
                GHMBStsLower.Add(Bst.KurzWort.Trim.ToLower)
            End If
        Next

        ' Matching trims and lowercases the category, but the category is added to the list as
        ' written. An entry that throws is skipped without stopping the others. For example, if
        ' today is 10 May, an entry dated 9 May 23:30 goes to Gestern, and one dated 12 May goes
        ' to no list.
        For Each bfs As BefundTextEintrag In m_Patient.Befunde

            Try
                ' Statistik aktueller Befunde
                If _
                Not bfs.Kategorie = "" AndAlso _
                GHMBStsLower.Contains(bfs.Kategorie.ToLower.Trim) _
                Then
                    dte = bfs.Datum
                    If dte.Date = date_today.Date Then
                        m_Heute.Add(bfs.Kategorie)
                    ElseIf dte.Date = date_yesterday.Date Then
                        m_Gestern.Add(bfs.Kategorie)
                    ElseIf dte.Date = date_tomorrow.Date Then
                        m_Morgen.Add(bfs.Kategorie)
                    End If
                End If
            Catch ex As Exception

            End Try
        Next

        ' Statistik geplante Entlassung
        Try
            ' The discharge is checked after all findings, so "Entlassung" comes last in any list
            ' it joins. If reading the date fails, no list gets it.
            dte = m_Patient.Vorgeseheneentlassung
            If dte.Date = date_today.Date Then
                m_Heute.Add("Entlassung")
            ElseIf dte.Date = date_yesterday.Date Then
                m_Gestern.Add("Entlassung")
            ElseIf dte.Date = date_tomorrow.Date Then
                m_Morgen.Add("Entlassung")
            End If
        Catch ex As Exception
        End Try
        RaiseEvent Changed()
    End Sub
#End Region

#Region "Events"
    Public Event Changed()
#End Region

End Class
