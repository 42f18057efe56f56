' Builds a flat patient list for one display mode from the shared DataProvider.PatientProvider and
' preselects a label. The constructor sorts the provider by KurzText with PatientLabelComparer,
' sets its Geaendert flag and adds a 3-pixel DistanceItem. It then adds one
' SortedPatientSelectorItem per label that passes the mode's discharge-date filter, recording each
' label in m_Labels in the same order. Because the spacer sits at Items index 0,
' SetSelectedWithoutEvents maps a label at m_Labels index i to Items index i + 1 and returns False
' for unlisted labels. AllLabels wraps m_Labels in one unnamed group inside a new collection on
' every read.
Partial Public Class PatientNormalSelectorSource
    Inherits PatientSelectorSource

    Private WithEvents m_Provider As PatientProvider
    Private m_Modus As PatientAnzeigeModi
    Private m_Labels As New List(Of PatientLabel)
    Public Sub New(ByVal Modus As PatientAnzeigeModi, ByVal SelectedLabel As PatientLabel)
        MyBase.new()
        m_Provider = DataProvider.PatientProvider
        Me.m_Modus = Modus
        Me.FillWithItems()
        Me.SetSelectedWithoutEvents(SelectedLabel)
    End Sub

    Private Sub FillWithItems()
        Me.m_Provider.Sort(New PatientLabelComparer)
        Me.m_Provider.Geaendert = True
        Me.Items.Add(New DistanceItem(3))

        ' A discharge date of exactly 1/1/1860 matches neither ABisZ nor Entlassene and
        ' appears only under Alle.
        Select Case m_Modus
            Case PatientAnzeigeModi.ABisZ
                For Each p As PatientLabel In Me.m_Provider
                    If p.Entlassungsdatum < #1/1/1860# Then
                        Items.Add(New SortedPatientSelectorItem(p, Me))
                        Me.m_Labels.Add(p)
                    End If
                Next
            Case PatientAnzeigeModi.Entlassene
                For Each p As PatientLabel In Me.m_Provider
                    If p.Entlassungsdatum > #1/1/1860# Then
                        Items.Add(New SortedPatientSelectorItem(p, Me))
                        Me.m_Labels.Add(p)
                    End If
                Next
            Case PatientAnzeigeModi.Alle
                For Each p As PatientLabel In Me.m_Provider
                    Items.Add(New SortedPatientSelectorItem(p, Me))
                    Me.m_Labels.Add(p)
                Next
        End Select
    End Sub

    Public Overrides Function SetSelectedWithoutEvents(ByVal Lbl As PatientLabel) As Boolean
        If Me.m_Labels.Contains(Lbl) Then
            Me.SetInternSelected(Me.Items(Me.m_Labels.IndexOf(Lbl) + 1))
            Return True
        End If
        Return False
    End Function

    Public Overrides ReadOnly Property AllLabels() As PatientLabelGroupCollection
        Get
            Dim coll As New PatientLabelGroupCollection("")
            Dim gr As New PatientLabelGroup("")
            coll.Add(gr)
            gr.AddRange(Me.m_Labels.ToArray)
            Return coll
        End Get
    End Property

End Class
