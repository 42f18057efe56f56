''' <summary>
''' Builds the station list from the rooms of the current visit. Each room gets numbered beds, and
''' each provider label whose Entlassungsdatum is before the base date is placed on its matching bed
''' as a patient item. Labels whose room matches none of the visit's rooms go to a lazily created
''' Ohne Bett room, appended last. ReOrder flattens rooms, beds and patients into the base class
''' Items list, which the selector control measures and paints. That list is rebuilt only by
''' ReOrder, so room or bed changes appear after RaiseOrderChanged.
''' </summary>
Public Class PatientStationsSelectorSource : Inherits PatientSelectorSource
    ''' <summary>
    ''' Rooms in display order: the visit's rooms in their given order, then Ohne Bett when present.
    ''' </summary>
    Private m_Zimmer As New List(Of StationsZimmerItem)
    Private m_OhneBettZimmer As StationsZimmerItem
    Private m_Labels As New List(Of PatientLabel)

    ''' <summary>
    ''' Every patient item created across all rooms; used to find the item for a label when
    ''' selecting.
    ''' </summary>
    Private m_StationsPatientItems As New List(Of StationsPatientItem)

    Private WithEvents m_Provider As PatientProvider

    Public ReadOnly Property OhneBettZimmer() As StationsZimmerItem
        Get
            Return m_OhneBettZimmer
        End Get
    End Property

    Public Sub New(ByVal SelectedLabel As PatientLabel)
        m_Provider = DataProvider.PatientProvider

        For Each Zimmer As Zimmer In DataProvider.Visiten.AktuelleVisite.ZugeordneteZimmer
            Dim ZimmerItem As New StationsZimmerItem(Me, Zimmer.ZimmerNummer)
            m_Zimmer.Add(ZimmerItem)
            ' Beds are numbered 1 to AnzahlBetten, matching the Bettnummer values compared below.
            For I = 1 To Zimmer.AnzahlBetten
                ZimmerItem.Betten.Add(New StationsBettItem(ZimmerItem, I))
            Next
        Next

        Dim BaseDate As New DateTime(1860, 1, 1)
        Dim HasFoundZimmer As Boolean = False
        For Each Lbl In m_Provider
            If Lbl.Entlassungsdatum < BaseDate Then
                HasFoundZimmer = False
                ' The loop does not stop at the first match, so a label whose room text matches
                ' several rooms gets an item in each.
                For Each Zimmer As StationsZimmerItem In m_Zimmer
                    ' Room text and Zimmernummer are compared regardless of case.
                    If Zimmer.Text.ToLower = Lbl.Zimmernummer.ToLower Then
                        Dim HasFoundBett As Boolean = False
                        For Each Bett In Zimmer.Betten
                            If Bett.BettNr = Lbl.Bettnummer Then
                                Dim StationsItem As New StationsPatientItem(Lbl, Bett)
                                Bett.Patienten.Add(StationsItem)
                                m_StationsPatientItems.Add(StationsItem)
                                HasFoundBett = True
                                Exit For
                            End If
                        Next
                        ' A label with no matching bed number is put on the room's last bed.
                        If Not HasFoundBett Then
                            Dim Bett As StationsBettItem = Zimmer.Betten.Item(Zimmer.Betten.Count - 1)
                            Dim StationsItem As New StationsPatientItem(Lbl, Bett)
                            Bett.Patienten.Add(StationsItem)
                            m_StationsPatientItems.Add(StationsItem)
                        End If
                        HasFoundZimmer = True
                    End If
                Next
                If Not HasFoundZimmer Then
                    If m_OhneBettZimmer Is Nothing Then
                        m_OhneBettZimmer = New StationsZimmerItem(Me, "Ohne Bett")
                        m_OhneBettZimmer.Betten.Add(New StationsBettItem(m_OhneBettZimmer, 1))
                    End If
                    Dim StationsBett As StationsBettItem = m_OhneBettZimmer.Betten.Item(0)
                    Dim StationsItem As New StationsPatientItem(Lbl, StationsBett)
                    StationsBett.Patienten.Add(StationsItem)
                    m_StationsPatientItems.Add(StationsItem)
                End If
                m_Labels.Add(Lbl)
            End If
        Next
        ' Added after all labels are placed, so this room follows the visit's rooms.
        If m_OhneBettZimmer IsNot Nothing Then m_Zimmer.Add(m_OhneBettZimmer)

        Dim Comparer As New PatientenBettIDComparer
        For Each Zimmer As StationsZimmerItem In m_Zimmer
            For Each Bett In Zimmer.Betten
                ' Patients sharing a bed are ordered by PatientenBettIDComparer.
                Bett.Patienten.Sort(Comparer)
            Next
        Next


        ' ReOrder fills Items first; SetSelectedWithoutEvents then sets the selection without
        ' raising SelectedItem_Changed.
        Call ReOrder()
        Call SetSelectedWithoutEvents(SelectedLabel)
    End Sub

    Public Sub TryDeleteOhneBettZimmer()
        If m_OhneBettZimmer Is Nothing Then Exit Sub
        ' Removed only while its single bed holds no patient; Items keeps the old layout until
        ' ReOrder runs.
        If m_OhneBettZimmer.Betten.Item(0).Patienten.Count = 0 Then
            m_Zimmer.Remove(m_OhneBettZimmer)
            m_OhneBettZimmer = Nothing
        End If
    End Sub

    Public ReadOnly Property Zimmer() As List(Of StationsZimmerItem)
        Get
            Return m_Zimmer
        End Get
    End Property

    Public Overrides Sub RaiseOrderChanged()
        ' Rebuilt before the event so handlers, such as the control's scroll recalculation, see
        ' the new Items and FullHeight.
        ReOrder()
        MyBase.RaiseOrderChanged()
    End Sub

    Private Sub ReOrder()
        Dim Itms As PatientSelectorItemList = Me.Items
        Itms.Clear()

        ' Layout is a DistanceItem(3), then for each room its header, its entries and a
        ' DistanceItem(6). A room with empty bed 1 and two patients on bed 2 yields header, bed 1,
        ' patient, patient, spacer.
        Itms.Add(New DistanceItem(3))
        For Each Zimmer As StationsZimmerItem In m_Zimmer
            Zimmer.Items.Clear()

            For Each Bett In Zimmer.Betten
                ' An empty bed is listed as itself; an occupied bed is shown only through its
                ' patients.
                If Bett.Patienten.Count = 0 Then
                    Zimmer.Items.Add(Bett)
                Else
                    For Each PatientItem In Bett.Patienten
                        Zimmer.Items.Add(PatientItem)
                    Next
                End If
            Next

            Itms.Add(Zimmer)
            For Each Itm In Zimmer.Items
                Itms.Add(Itm)
            Next
            Itms.Add(New DistanceItem(6))
        Next
    End Sub

    Public Overrides Function SetSelectedWithoutEvents(ByVal Lbl As PatientLabel) As Boolean
        For Each Itm In m_StationsPatientItems
            ' Matched by reference; the first item for the label is selected, and False leaves the
            ' selection unchanged.
            If Itm.Label Is Lbl Then
                Call SetInternSelected(Itm)
                Return True
            End If
        Next
        Return False
    End Function


    Public Overrides ReadOnly Property AllLabels() As PatientLabelGroupCollection
        Get
            Dim Col As New PatientLabelGroupCollection("")
            For Each Zimmer As StationsZimmerItem In m_Zimmer
                Dim ZimmerLbl As New PatientLabelGroup(Zimmer.Text)
                Col.Add(ZimmerLbl)

                For Each Bett In Zimmer.Betten
                    ' LeerBettLabel stands in for an empty bed, so the groups follow the same room
                    ' and bed order as ReOrder.
                    If Bett.Patienten.Count = 0 Then
                        ZimmerLbl.Add(New LeerBettLabel)
                    Else
                        For Each PatientItem In Bett.Patienten
                            ZimmerLbl.Add(PatientItem.Label)
                        Next
                    End If
                Next
            Next
            Return Col
        End Get
    End Property
End Class
