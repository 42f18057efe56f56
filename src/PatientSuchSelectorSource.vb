''' <summary>
''' Builds a selectable list of patient search results from the shared provider and the shared
''' search settings, then preselects a given label without raising selection events. The constructor
''' takes the provider, runs FillWithItems, and only then selects, because selection looks labels up
''' in the list that FillWithItems builds. Filtering runs in two passes: a time-range pass over all
''' provider labels, then a finding pass that adds each match both as a PatientSuchItem in Items and
''' as a label in m_Labels. The two lists stay parallel except that Items starts with one spacer
''' item, so label index i sits at Items index i + 1. AllLabels exposes the matches as a single
''' unnamed group.
''' </summary>
Public Class PatientSuchSelectorSource
    Inherits PatientSelectorSource

    Private WithEvents m_Provider As PatientProvider

    ''' <summary>
    ''' Matching labels in the same order as their PatientSuchItem entries in Items, which are
    ''' shifted by one because of the leading DistanceItem.
    ''' </summary>
    Private m_Labels As New List(Of PatientLabel)

    Public Sub New(ByVal SelectedLabel As PatientLabel)
        m_Provider = DataProvider.PatientProvider
        FillWithItems()
        SetSelectedWithoutEvents(SelectedLabel)
    End Sub

    Private Sub FillWithItems()
        ' Sorting the provider first fixes the order in which matches are added to Items and
        ' m_Labels.
        m_Provider.Sort(New PatientLabelComparer)
        m_Provider.Geaendert = True

        ' This spacer is always Items(0), which is why SetSelectedWithoutEvents adds one to the
        ' label index.
        Items.Add(New DistanceItem(3))

        With DataProvider.SuchEinstellungen
            Dim PreFilteredPatientlist As New List(Of PatientLabel)
            ' Dates below this bound count as "no date set": Aktuelle keeps labels without a
            ' discharge date and Entlassene keeps those with one. A discharge date exactly on the
            ' bound passes neither test.
            Dim NullDate As New Date(1860, 1, 1)

            Select Case .ZeitBereich
                Case SuchEinstellungsZeitbereiche.Aktuelle
                    For Each Patientlabel In m_Provider
                        If Patientlabel.Entlassungsdatum < NullDate Then
                            PreFilteredPatientlist.Add(Patientlabel)
                        End If
                    Next
                Case SuchEinstellungsZeitbereiche.Alle
                    For Each Patientlabel In m_Provider
                        PreFilteredPatientlist.Add(Patientlabel)
                    Next
                Case SuchEinstellungsZeitbereiche.Entlassene
                    For Each Patientlabel In m_Provider
                        If Patientlabel.Entlassungsdatum > NullDate Then
                            PreFilteredPatientlist.Add(Patientlabel)
                        End If
                    Next
                Case SuchEinstellungsZeitbereiche.VierzehnTage
                    ' Keeps labels discharged within the last 14 days or later; an unset discharge
                    ' date falls below the bound and is excluded.
                    Dim LowerBoundDate As Date = Date.Today.AddDays(-14)
                    For Each Patientlabel In m_Provider
                        If Patientlabel.Entlassungsdatum >= NullDate AndAlso Patientlabel.Entlassungsdatum >= LowerBoundDate Then
                            PreFilteredPatientlist.Add(Patientlabel)
                        End If
                    Next
            End Select

            Select Case .BefundAuswahl
                Case SuchEinstellungsBefundAuswahlen.Befunde
                    For Each Patientlabel In PreFilteredPatientlist
                        Dim Patient As Patient = m_Provider.GetTempPatient(Patientlabel)
                        For Each Befund In Patient.XMLPart.Befunde
                            If .SelectedBefunde.Contains(Befund.Kategorie) AndAlso Befund.Text <> "" Then
                                Items.Add(New PatientSuchItem(Patientlabel, Me))
                                m_Labels.Add(Patientlabel)
                                ' Leaves the finding loop after the first qualifying finding, so a
                                ' patient is added at most once.
                                Exit For
                            End If
                        Next
                    Next
                Case SuchEinstellungsBefundAuswahlen.FehlendUndLeer
                    For Each Patientlabel In PreFilteredPatientlist
                        Dim Patient As Patient = m_Provider.GetTempPatient(Patientlabel)
                        Dim isMissing As Boolean = False
                        Dim isEmpty As Boolean = False
                        ' A patient counts as missing as soon as one selected category has no
                        ' finding at all; the search stops at that category. With no categories
                        ' selected, nothing is missing.
                        For Each Auswahl In .SelectedBefunde
                            isMissing = True
                            For Each Befund In Patient.Befunde
                                If Befund.Kategorie = Auswahl Then
                                    isMissing = False
                                    Exit For
                                End If
                            Next
                            If isMissing Then
                                Exit For
                            End If
                        Next
                        ' Only patients with every selected category present are checked for a
                        ' selected finding with empty text.
                        If Not isMissing Then
                            For Each Befund In Patient.Befunde
                                If Befund.Text = "" AndAlso .SelectedBefunde.Contains(Befund.Kategorie) Then
                                    isEmpty = True
                                    Exit For
                                End If
                                If isEmpty Then
                                    Exit For
                                End If
                            Next
                        End If
                        If isMissing OrElse isEmpty Then
                            Items.Add(New PatientSuchItem(Patientlabel, Me))
                            m_Labels.Add(Patientlabel)
                        End If
                    Next
                Case SuchEinstellungsBefundAuswahlen.Leer
                    For Each Patientlabel In PreFilteredPatientlist
                        Dim Patient As Patient = m_Provider.GetTempPatient(Patientlabel)
                        Dim hasEmptyEntry As Boolean = False
                        For Each Auswahl In .SelectedBefunde
                            For Each Befund In Patient.XMLPart.Befunde
                                If Befund.Kategorie = Auswahl Then
                                    If Befund.Text = "" Then
                                        hasEmptyEntry = True
                                        Exit For
                                    End If
                                End If
                            Next
                            ' One empty selected finding is enough; leaving both loops keeps the
                            ' patient from being added twice.
                            If hasEmptyEntry Then
                                Exit For
                            End If
                        Next
                        If hasEmptyEntry Then
                            Items.Add(New PatientSuchItem(Patientlabel, Me))
                            m_Labels.Add(Patientlabel)
                        End If
                    Next
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Returns False and changes nothing when the label is not among the results; otherwise it
    ''' selects the matching item, skipping the spacer at Items(0).
    ''' </summary>
    Public Overrides Function SetSelectedWithoutEvents(ByVal Lbl As PatientLabel) As Boolean
        If m_Labels.Contains(Lbl) Then
            SetInternSelected(Items(m_Labels.IndexOf(Lbl) + 1))
            Return True
        End If
        Return False
    End Function

    Public Overrides ReadOnly Property AllLabels() As PatientLabelGroupCollection
        Get
            ' A new collection is built on every read, so changing it does not affect m_Labels.
            Dim LblGrpColl As New PatientLabelGroupCollection("")
            Dim GrpEntry As New PatientLabelGroup("")
            LblGrpColl.Add(GrpEntry)
            GrpEntry.AddRange(m_Labels.ToArray)
            Return LblGrpColl
        End Get
    End Property
End Class
