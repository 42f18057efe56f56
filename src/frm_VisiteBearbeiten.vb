''' <summary>
''' Edits a VisitenSammlung directly. The dialog covers the list of visits, their names and order,
''' the pool of all rooms with number and bed count, and which rooms each visit contains in what
''' order. Each edit changes the collection at once and makes the same change in the matching
''' ListView at the same index, so list positions and collection positions stay aligned. Choosing a
''' visit goes through SetAktuelleVisite, which rebuilds the contained-room list, and choosing a
''' pool room loads its editors. The two initialization flags mute the change handlers while the
''' form itself writes into the editor controls.
''' </summary>
Public Class frm_VisiteBearbeiten

    'Die Visiten-Sammlung, die bearbeitet werden soll
    Private m_Visits As VisitenSammlung
    'die aktuelle Visite in der Liste
    Private m_AktuelleVisite As Visit

    ''' <summary>
    ''' While True, TextBoxVisitenBezeichnung_TextChanged ignores changes, so loading a visit's name
    ''' into the box does not write it back to the visit.
    ''' </summary>
    Private m_VisitenInitialisierung As Boolean = False
    ''' <summary>
    ''' Guard for the room number box and the bed count, set while
    ''' ListViewAlleZimmer_SelectedIndexChanged loads or clears them.
    ''' </summary>
    Private m_ZimmerInitialisierung As Boolean = False
    'das aktuelle Zimmer in der Liste 
    Private m_AktuellesZimmer As Zimmer = Nothing

    ''' <summary>
    ''' Makes Vis the edited visit, both in the form and in the collection, then updates the visit
    ''' buttons and refills the contained-room list. Vis comes from the visit list's selection, so
    ''' it is a member of m_Visits.Visiten.
    ''' </summary>
    Private Sub SetAktuelleVisite(ByVal Vis As Visit)
        m_AktuelleVisite = Vis
        ' Storing it in the collection lets the constructor and ListViewVisitenAuswahl_Leave find
        ' and reselect this visit later.
        m_Visits.AktuelleVisite = Vis

        'Visitenname setzen
        m_VisitenInitialisierung = True
        ' Setting Text raises TextChanged, and the flag around this line stops that handler from
        ' assigning the same name back.
        TextBoxVisitenBezeichnung.Text = m_AktuelleVisite.Bezeichnung
        m_VisitenInitialisierung = False

        'Command-Panel Visiten konfigurieren
        If m_Visits.Visiten.IndexOf(Vis) = 0 Then
            ' The first visit cannot move up and the last cannot move down. With a single visit
            ' both are off, because index 0 then equals Count - 1.
            CommandPanelVisiten.MoveUpEnabled = False
        Else
            CommandPanelVisiten.MoveUpEnabled = True
        End If

        If m_Visits.Visiten.IndexOf(Vis) = (m_Visits.Visiten.Count - 1) Then
            CommandPanelVisiten.MoveDownEnabled = False
        Else
            CommandPanelVisiten.MoveDownEnabled = True
        End If

        ' Delete is offered only while at least two visits exist. This dialog therefore never
        ' empties the list, and CommandPanelVisiten_Delete always has a neighbour left to select.
        If m_Visits.Visiten.Count > 1 Then
            CommandPanelVisiten.DeleteEnabled = True
        Else
            CommandPanelVisiten.DeleteEnabled = False
        End If

        'die Zimmer in Liste füllen
        ListViewZimmerInVisite.Items.Clear()
        ' The contained-room buttons are reset first. Selecting item 0 below turns them on again
        ' through ListViewZimmerInVisite_SelectedIndexChanged, while an empty visit leaves them
        ' off.
        ButtonMoveRight.Enabled = False
        CommandPanelEnthalteneZimmer.MoveUpEnabled = False
        CommandPanelEnthalteneZimmer.MoveDownEnabled = False

        Dim zim As Zimmer

        ' Items are added in ZugeordneteZimmer order, so list index i matches
        ' ZugeordneteZimmer(i). The move handlers for contained rooms depend on this.
        For Each zim In m_AktuelleVisite.ZugeordneteZimmer
            ListViewZimmerInVisite.Items.Add(New ZimmerListViewItem(zim))
        Next

        If Me.ListViewZimmerInVisite.Items.Count > 0 Then
            Me.ListViewZimmerInVisite.Items(0).Selected = True
        End If

    End Sub

    'Standard Konstuktor, muss aus irgendeinem Grund bleiben
    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent() Aufruf hinzu.
        Me.AcceptButton = Me.OkAbortPanel1.ButtonOK
        ' Enter presses OK and Escape presses Abbrechen. This constructor assigns no collection,
        ' so m_Visits stays Nothing.
        Me.CancelButton = Me.OkAbortPanel1.ButtonAbbrechen

    End Sub

    ''' <summary>
    ''' Builds the dialog around Data, and all later edits go to Data's lists and objects. Visits
    ''' are listed in collection order, and the pool is listed after sorting.
    ''' </summary>
    Public Sub New(ByVal Data As VisitenSammlung)
        MyBase.New()

        'designer-depandent Initialization
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent() Aufruf hinzu.
        Me.AcceptButton = Me.OkAbortPanel1.ButtonOK
        Me.CancelButton = Me.OkAbortPanel1.ButtonAbbrechen

        'initialize displayed Data
        m_Visits = Data

        'Visiten auflisten
        Dim Vis As Visit
        For Each Vis In m_Visits.Visiten
            Dim ViLv As New VisitenListViewItem(Vis)
            Me.ListViewVisitenAuswahl.Items.Add(ViLv)
            ' Only the visit matching the collection's AktuelleVisite starts out selected.
            If Vis Is m_Visits.AktuelleVisite Then
                ViLv.Selected = True
            End If
        Next

        'Zimmer auflisten
        If m_Visits.AlleZimmer.Count > 0 Then
            ' Sorts the shared room list in place with ZimmerComparer before listing it.
            ' ListViewAlleZimmer index i then matches AlleZimmer(i), which the room add and delete
            ' handlers depend on.
            m_Visits.AlleZimmer.Sort(New ZimmerComparer)

            Dim Zim As Zimmer
            For Each Zim In m_Visits.AlleZimmer
                Dim ZimLv As New ZimmerListViewItem(Zim)
                Me.ListViewAlleZimmer.Items.Add(ZimLv)
            Next

            ' Selecting the first room loads it into the editors. This is skipped for an empty
            ' pool, where Items(0) does not exist.
            Me.ListViewAlleZimmer.Items(0).Selected = True
        End If

    End Sub

    ''' <summary>
    ''' Leaving the list with nothing selected reselects the collection's current visit, so handlers
    ''' that read SelectedItems(0) still find an item.
    ''' </summary>
    Private Sub ListViewVisitenAuswahl_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListViewVisitenAuswahl.Leave
        If Me.ListViewVisitenAuswahl.SelectedItems.Count = 0 Then
            Dim VLi As VisitenListViewItem
            For Each VLi In Me.ListViewVisitenAuswahl.Items
                If VLi.Visite Is Me.m_Visits.AktuelleVisite Then
                    VLi.Selected = True
                    Exit For
                End If
            Next
        End If
    End Sub

    Private Sub ListViewVisitenAuswahl_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListViewVisitenAuswahl.Resize
        ' Keeps the only column 4 pixels narrower than the list so it spans the visible width.
        Me.ListViewVisitenAuswahl.Columns(0).Width = Me.ListViewVisitenAuswahl.Width - 4
    End Sub

    Private Sub ListViewZimmerInVisite_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListViewZimmerInVisite.Resize
        Me.ListViewZimmerInVisite.Columns(0).Width = Me.ListViewZimmerInVisite.Width - 4
    End Sub

    ''' <summary>
    ''' Same restore as for visits, using m_AktuellesZimmer. It does nothing until some room has
    ''' been selected at least once.
    ''' </summary>
    Private Sub ListViewAlleZimmer_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListViewAlleZimmer.Leave
        If Not m_AktuellesZimmer Is Nothing Then
            If Me.ListViewAlleZimmer.SelectedItems.Count = 0 Then
                Dim ZLi As ZimmerListViewItem
                For Each ZLi In Me.ListViewAlleZimmer.Items
                    If ZLi.Zimmer Is Me.m_AktuellesZimmer Then
                        ZLi.Selected = True
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub ListViewAlleZimmer_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListViewAlleZimmer.Resize
        Me.ListViewAlleZimmer.Columns(0).Width = Me.ListViewAlleZimmer.Width - 4
    End Sub

    'Visitenliste
    Private Sub ListViewVisitenAuswahl_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListViewVisitenAuswahl.SelectedIndexChanged
        ' Deselection, with a count of 0, is ignored, so the previous visit stays current until
        ' another one is picked.
        If ListViewVisitenAuswahl.SelectedItems.Count > 0 Then
            Dim ViLi As VisitenListViewItem = ListViewVisitenAuswahl.SelectedItems(0)
            SetAktuelleVisite(ViLi.Visite)
        End If
    End Sub

    Private Sub TextBoxVisitenBezeichnung_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxVisitenBezeichnung.TextChanged
        If m_VisitenInitialisierung Then
            Exit Sub
        End If
        ' A blank or whitespace-only entry is not stored, so clearing the box keeps the last
        ' non-blank name. Otherwise the untrimmed text is stored, spaces included.
        If TextBoxVisitenBezeichnung.Text.Trim() = "" Then
            Exit Sub
        End If
        m_AktuelleVisite.Bezeichnung = Me.TextBoxVisitenBezeichnung.Text
    End Sub

    'Zimmerliste
    Private Sub ListViewAlleZimmer_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListViewAlleZimmer.SelectedIndexChanged
        If Me.ListViewAlleZimmer.SelectedItems.Count > 0 Then
            Dim Zlv As ZimmerListViewItem = Me.ListViewAlleZimmer.SelectedItems(0)
            ' m_AktuellesZimmer keeps the last selected room even after the selection is cleared.
            ' The else branch disables the editors instead of resetting it.
            m_AktuellesZimmer = Zlv.Zimmer

            ' Both controls are written under the flag, so their change handlers do not write the
            ' loaded values back into the room.
            m_ZimmerInitialisierung = True
            Me.TextBoxZimmerBezeichnung.Text = m_AktuellesZimmer.ZimmerNummer
            ' The bed count must lie within the control's Minimum and Maximum, otherwise setting
            ' Value throws.
            Me.NumericUpDownAnzahlBetten.Value = m_AktuellesZimmer.AnzahlBetten
            m_ZimmerInitialisierung = False

            Me.TextBoxZimmerBezeichnung.Enabled = True
            Me.NumericUpDownAnzahlBetten.Enabled = True
            ButtonMoveLeft.Enabled = True
            ' Deleting a room is allowed only while the pool holds more than one room.
            If ListViewAlleZimmer.Items.Count > 1 Then
                Me.CommandPanelAlleZimmer.ButtonDelete.Enabled = True
            Else
                Me.CommandPanelAlleZimmer.ButtonDelete.Enabled = False
            End If
        Else
            ' With no pool room selected, the editors are cleared to blank text and 2 beds, then
            ' disabled, so no edit reaches the previous room through them.
            Me.ButtonMoveLeft.Enabled = False
            Me.CommandPanelAlleZimmer.ButtonDelete.Enabled = False
            m_ZimmerInitialisierung = True
            Me.TextBoxZimmerBezeichnung.Text = ""
            Me.NumericUpDownAnzahlBetten.Value = 2
            m_ZimmerInitialisierung = False
            Me.TextBoxZimmerBezeichnung.Enabled = False
            Me.NumericUpDownAnzahlBetten.Enabled = False
        End If
    End Sub

    Private Sub TextBoxZimmerBezeichnung_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxZimmerBezeichnung.TextChanged
        If m_ZimmerInitialisierung Then
            Exit Sub
        End If
        ' Empty text is not stored, so a room number never becomes "". Any other text, including
        ' spaces, is stored as typed.
        If Not Me.TextBoxZimmerBezeichnung.Text = "" Then
            m_AktuellesZimmer.ZimmerNummer = Me.TextBoxZimmerBezeichnung.Text
        End If
    End Sub

    Private Sub NumericUpDownAnzahlBetten_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDownAnzahlBetten.ValueChanged
        If m_ZimmerInitialisierung Then
            Exit Sub
        End If
        ' Checked because this can fire before any room has been selected.
        If Not m_AktuellesZimmer Is Nothing Then
            m_AktuellesZimmer.AnzahlBetten = Me.NumericUpDownAnzahlBetten.Value
        End If
    End Sub

    'Command Panels
    'Command-Panel Visiten
    Private Sub CommandPanelVisiten_AddNew() Handles CommandPanelVisiten.AddNew
        ' The new visit goes right after the selected visit, or at the end if none is selected.
        ' For example, with A,B,C and B selected at index 1, it lands at index 2, before C.
        Dim NewVisite As Visit = New Visit
        NewVisite.Bezeichnung = "Neue Viste"
        Dim NewVisiteListViewItem As VisitenListViewItem = New VisitenListViewItem(NewVisite)

        ' AktuelleVisite is set first. Selecting the new item at the end then leads to
        ' SetAktuelleVisite through the visit list's selection handler.
        m_Visits.AktuelleVisite = NewVisite
        If ListViewVisitenAuswahl.SelectedItems.Count > 0 Then
            Dim index As Integer = Me.ListViewVisitenAuswahl.Items.IndexOf(ListViewVisitenAuswahl.SelectedItems(0))
            m_Visits.Visiten.Insert(index + 1, NewVisite)
            Me.ListViewVisitenAuswahl.Items.Insert(index + 1, NewVisiteListViewItem)
        Else
            m_Visits.Visiten.Add(NewVisite)
            Me.ListViewVisitenAuswahl.Items.Add(NewVisiteListViewItem)
        End If

        NewVisiteListViewItem.Selected = True
    End Sub

    Private Sub CommandPanelVisiten_Delete() Handles CommandPanelVisiten.Delete
        ' Answering No leaves everything unchanged.
        If MessageBox.Show("Visite wirklich löschen?", "Viste", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' Reads SelectedItems(0). The panel enables Delete only with at least two visits and a
        ' selected visit.
        Dim SelectedListViewItem As VisitenListViewItem = Me.ListViewVisitenAuswahl.SelectedItems(0)
        Dim index As Integer = Me.ListViewVisitenAuswahl.Items.IndexOf(SelectedListViewItem)
        m_Visits.Visiten.Remove(SelectedListViewItem.Visite)
        Me.ListViewVisitenAuswahl.Items.Remove(SelectedListViewItem)

        ' Selects the item before the deleted one, or the new first item if the first was deleted.
        ' Deleting index 2 of A,B,C selects B at index 1, and deleting index 0 of A,B selects B at
        ' index 0.
        If index > 0 Then
            index -= 1
        End If

        Me.ListViewVisitenAuswahl.Items(index).Selected = True
    End Sub

    ''' <summary>
    ''' Removes the item and reinserts it one place later, in both the collection and the list. For
    ''' A,B,C moving A at index 0, removal gives B,C and inserting at 1 gives B,A,C. Move down is
    ''' disabled for the last visit, so index + 1 stays in range.
    ''' </summary>
    Private Sub CommandPanelVisiten_MoveDown() Handles CommandPanelVisiten.MoveDown
        Dim SelectedVisitenListViewItem As VisitenListViewItem = Me.ListViewVisitenAuswahl.SelectedItems(0)
        Dim index As Integer = Me.ListViewVisitenAuswahl.Items.IndexOf(SelectedVisitenListViewItem)
        m_Visits.Visiten.Remove(SelectedVisitenListViewItem.Visite)
        m_Visits.Visiten.Insert(index + 1, SelectedVisitenListViewItem.Visite)
        Me.ListViewVisitenAuswahl.Items.Remove(SelectedVisitenListViewItem)
        Me.ListViewVisitenAuswahl.Items.Insert(index + 1, SelectedVisitenListViewItem)
        ' Reselecting runs SetAktuelleVisite again, which recomputes the move buttons for the new
        ' position.
        SelectedVisitenListViewItem.Selected = True
    End Sub

    ''' <summary>
    ''' Mirrors MoveDown. For A,B,C moving C at index 2, removal gives A,B and inserting at 1 gives
    ''' A,C,B. Move up is disabled for the first visit, so index - 1 is never negative.
    ''' </summary>
    Private Sub CommandPanelVisiten_MoveUp() Handles CommandPanelVisiten.MoveUp
        Dim SelectedVisitenListViewItem As VisitenListViewItem = Me.ListViewVisitenAuswahl.SelectedItems(0)
        Dim index As Integer = Me.ListViewVisitenAuswahl.Items.IndexOf(SelectedVisitenListViewItem)
        m_Visits.Visiten.Remove(SelectedVisitenListViewItem.Visite)
        m_Visits.Visiten.Insert(index - 1, SelectedVisitenListViewItem.Visite)
        Me.ListViewVisitenAuswahl.Items.Remove(SelectedVisitenListViewItem)
        Me.ListViewVisitenAuswahl.Items.Insert(index - 1, SelectedVisitenListViewItem)
        SelectedVisitenListViewItem.Selected = True
    End Sub

    'Command-Panel Zimmer
    Private Sub CommandPanelAlleZimmer_AddNew() Handles CommandPanelAlleZimmer.AddNew
        Dim NewZimmerLV As ZimmerListViewItem
        Dim NewZimmer As New Zimmer
        If Not m_AktuellesZimmer Is Nothing Then
            'Namen des neuen Zimmers versuchen sinnvoll festzulegen
            Try
                ' If the current room number converts to an Integer, the new room gets the next
                ' number, so "104" gives "105". A failed conversion, such as "12a", falls back to
                ' "Neues Zimmer".
                Dim aktZimNr As Integer = CType(m_AktuellesZimmer.ZimmerNummer, Integer)
                NewZimmer.ZimmerNummer = (aktZimNr + 1).ToString()
            Catch ex As Exception
                NewZimmer.ZimmerNummer = "Neues Zimmer"
            End Try

            'neues Zimmer hinter dem aktuellen einsetzen
            Dim index As Integer = m_Visits.AlleZimmer.IndexOf(m_AktuellesZimmer)
            ' The index comes from AlleZimmer and is reused for the ListView, which works because
            ' both lists are only ever changed in step.
            m_Visits.AlleZimmer.Insert(index + 1, NewZimmer)
            NewZimmerLV = New ZimmerListViewItem(NewZimmer)
            Me.ListViewAlleZimmer.Items.Insert(index + 1, NewZimmerLV)
        Else
            'Neuer Name für Zimmer
            NewZimmer.ZimmerNummer = "Neues Zimmer"

            'Neues Zimmer anhängen
            m_Visits.AlleZimmer.Add(NewZimmer)

            'Neues Listitem
            NewZimmerLV = New ZimmerListViewItem(NewZimmer)
            Me.ListViewAlleZimmer.Items.Add(NewZimmerLV)
        End If
        ' Selecting the new room loads it into the editors so it can be renamed at once.
        NewZimmerLV.Selected = True
    End Sub

    Private Sub CommandPanelAlleZimmer_Delete() Handles CommandPanelAlleZimmer.Delete
        'bestätigen
        If MessageBox.Show("Zimmer wirklich löschen?", "Viste", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        'löschen und selektieren
        Dim SelectedZimmerListViewItem As ZimmerListViewItem = Me.ListViewAlleZimmer.SelectedItems(0)
        Dim index As Integer = Me.ListViewAlleZimmer.Items.IndexOf(SelectedZimmerListViewItem)
        ' After leaving the pool, the room is also removed from every visit, so no visit keeps a
        ' room that no longer exists.
        m_Visits.AlleZimmer.Remove(SelectedZimmerListViewItem.Zimmer)
        Me.ListViewAlleZimmer.Items.Remove(SelectedZimmerListViewItem)

        'aus allen Visiten entfernen
        Dim Vis As Visit
        For Each Vis In Me.m_Visits.Visiten
            If Vis.ZugeordneteZimmer.Contains(SelectedZimmerListViewItem.Zimmer) Then
                Vis.ZugeordneteZimmer.Remove(SelectedZimmerListViewItem.Zimmer)
            End If
        Next

        'aus der aktuellen Visite entfernen
        Dim ZLi As ZimmerListViewItem
        ' Only the shown visit's list needs the item removed, since other visits are rebuilt from
        ' ZugeordneteZimmer when selected. Exit For ends the loop right after Remove, before the
        ' enumerator continues over the changed items.
        For Each ZLi In Me.ListViewZimmerInVisite.Items
            If ZLi.Zimmer Is SelectedZimmerListViewItem.Zimmer Then
                'gefunden!
                Me.ListViewZimmerInVisite.Items.Remove(ZLi)
                Exit For
            End If
        Next

        ' Same neighbour choice as for visits: the previous room, or the new first room.
        If index > 0 Then
            index -= 1
        End If

        Me.ListViewAlleZimmer.Items(index).Selected = True
    End Sub

    'Linken Button für Zimmer einfügen
    Private Sub ButtonMoveLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMoveLeft.Click

        ' Adds the selected pool room to the current visit right after the selected contained
        ' room, or at the end if none is selected. For example, contained rooms 101,103 with 101
        ' selected give TargetIndex 1, producing 101,new,103.
        Dim SelectedZimmerInAlleZimmer As ZimmerListViewItem = Me.ListViewAlleZimmer.SelectedItems(0)

        Dim TargetIndex As Integer = Me.ListViewZimmerInVisite.Items.Count
        If Me.ListViewZimmerInVisite.SelectedItems.Count > 0 Then
            TargetIndex = Me.ListViewZimmerInVisite.Items.IndexOf(Me.ListViewZimmerInVisite.SelectedItems(0)) + 1
        End If

        ' A room the visit already contains is not added twice, but the pool selection still
        ' advances.
        If Not m_AktuelleVisite.ZugeordneteZimmer.Contains(SelectedZimmerInAlleZimmer.Zimmer) Then
            m_AktuelleVisite.ZugeordneteZimmer.Insert(TargetIndex, SelectedZimmerInAlleZimmer.Zimmer)

            Dim ZiLi As New ZimmerListViewItem(SelectedZimmerInAlleZimmer.Zimmer)
            Me.ListViewZimmerInVisite.Items.Insert(TargetIndex, ZiLi)
            ZiLi.Selected = True
        End If

        ' The pool selection moves to the next room, so repeated clicks add rooms one after
        ' another. On the last room the selection stays where it is.
        Dim index As Integer = Me.ListViewAlleZimmer.Items.IndexOf(SelectedZimmerInAlleZimmer)
        If index < Me.ListViewAlleZimmer.Items.Count - 1 Then
            Me.ListViewAlleZimmer.Items(index + 1).Selected = True
        End If

    End Sub

    'Command-Panel Zimmer in Visite
    Private Sub ListViewZimmerInVisite_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListViewZimmerInVisite.SelectedIndexChanged
        If Me.ListViewZimmerInVisite.SelectedItems.Count > 0 Then
            ButtonMoveRight.Enabled = True

            Dim index As Integer = Me.ListViewZimmerInVisite.Items.IndexOf(Me.ListViewZimmerInVisite.SelectedItems(0))

            ' Same first and last rule as for visits, applied to the position within the current
            ' visit.
            If index = 0 Then
                Me.CommandPanelEnthalteneZimmer.MoveUpEnabled = False
            Else
                Me.CommandPanelEnthalteneZimmer.MoveUpEnabled = True
            End If

            If index = (Me.ListViewZimmerInVisite.Items.Count - 1) Then
                Me.CommandPanelEnthalteneZimmer.MoveDownEnabled = False
            Else
                Me.CommandPanelEnthalteneZimmer.MoveDownEnabled = True
            End If

        Else
            ButtonMoveRight.Enabled = False
            CommandPanelEnthalteneZimmer.MoveUpEnabled = False
            CommandPanelEnthalteneZimmer.MoveDownEnabled = False
        End If
    End Sub

    ''' <summary>
    ''' Removes the room from the current visit only. It stays in the pool and in any other visit
    ''' that holds it.
    ''' </summary>
    Private Sub ButtonMoveRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMoveRight.Click

        Dim ZiVLi As ZimmerListViewItem = Me.ListViewZimmerInVisite.SelectedItems(0)
        Dim index As Integer = Me.ListViewZimmerInVisite.Items.IndexOf(ZiVLi)

        m_AktuelleVisite.ZugeordneteZimmer.Remove(ZiVLi.Zimmer)
        Me.ListViewZimmerInVisite.Items.Remove(ZiVLi)

        If index > 0 Then
            index -= 1
        End If

        ' Selects the previous neighbour, or the new first item. When the visit is now empty
        ' nothing is selected, and the selection handler turns the buttons off.
        If m_AktuelleVisite.ZugeordneteZimmer.Count > 0 Then
            Me.ListViewZimmerInVisite.Items(index).Selected = True
        End If
    End Sub

    Private Sub CommandPanelEnthalteneZimmer_MoveDown() Handles CommandPanelEnthalteneZimmer.MoveDown
        Dim SelectedZimmerListViewItem As ZimmerListViewItem = Me.ListViewZimmerInVisite.SelectedItems(0)
        ' The index is read from ZugeordneteZimmer. It equals the list index because both are
        ' built and changed in the same order, and move down is disabled for the last room.
        Dim index As Integer = m_AktuelleVisite.ZugeordneteZimmer.IndexOf(SelectedZimmerListViewItem.Zimmer)
        m_AktuelleVisite.ZugeordneteZimmer.Remove(SelectedZimmerListViewItem.Zimmer)
        m_AktuelleVisite.ZugeordneteZimmer.Insert(index + 1, SelectedZimmerListViewItem.Zimmer)
        Me.ListViewZimmerInVisite.Items.Remove(SelectedZimmerListViewItem)
        Me.ListViewZimmerInVisite.Items.Insert(index + 1, SelectedZimmerListViewItem)
        SelectedZimmerListViewItem.Selected = True
    End Sub

    Private Sub CommandPanelEnthalteneZimmer_MoveUp() Handles CommandPanelEnthalteneZimmer.MoveUp
        Dim SelectedZimmerListViewItem As ZimmerListViewItem = Me.ListViewZimmerInVisite.SelectedItems(0)
        ' Mirrors MoveDown with index - 1, which move up only allows from the second room on. For
        ' 101,102,103 moving 103, the result is 101,103,102.
        Dim index As Integer = m_AktuelleVisite.ZugeordneteZimmer.IndexOf(SelectedZimmerListViewItem.Zimmer)
        m_AktuelleVisite.ZugeordneteZimmer.Remove(SelectedZimmerListViewItem.Zimmer)
        m_AktuelleVisite.ZugeordneteZimmer.Insert(index - 1, SelectedZimmerListViewItem.Zimmer)
        Me.ListViewZimmerInVisite.Items.Remove(SelectedZimmerListViewItem)
        Me.ListViewZimmerInVisite.Items.Insert(index - 1, SelectedZimmerListViewItem)
        SelectedZimmerListViewItem.Selected = True
    End Sub
End Class
