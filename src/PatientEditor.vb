' Shows one patient from a PatientProvider in several group boxes and lets the user edit one list
' at a time in the shared GroupBoxEdit area. Setting Provider hooks up the provider's events and
' fills the general task, tip and examination suggestion lists. The provider's added and changed
' events go through SetActive into Patient_Lesen. Patient_Lesen gives the patient's lists to each
' list painter and its matching editor, or disables and clears everything when there is no
' patient. Clicking a list calls SetEditor, which shows only that list's editor and places two
' thin colored bars next to the clicked box and the edit box. m_Initializing is True while fields
' are filled, so the priority checkbox does not write back into the patient.
Option Explicit On
Option Strict On

''' <summary>
''' Editor für einen Patienten
''' </summary>
Public Class PatientEditor

#Region " Member "

    ''' <summary>
    ''' Declared WithEvents, so assigning it through Provider attaches the ActivePatientAdded and
    ''' ActivePatientGeaendert handlers below.
    ''' </summary>
    Private WithEvents m_Provider As PatientProvider        'abonnierter Provider
    Private m_Source As Patient                             'anzuzeigender Patient in diesem Editor
    Private m_Initializing As Boolean                       'Schalter, damit keine Events ausgelöst werden, während Felder beschrieben/gelesen werden...

    Private m_DiagnoseEditor As EintragsEditor              'Editor für die Diagnosen
    Private m_BefundEditor As BefundEditor                  'Editor für die Patientenbefunde
    Private m_PatAufgabenEditor As EintragsEditor           'Editor für Patientenaufgaben
    Private m_GenerellAufgabenEditor As EintragsEditor      'Editor für allgem. Patientenaufgaben
    Private m_TippEditor As EintragsEditor                  'Editor für Tipps
    Private m_FreitextEditor As EintragsEditor              'Editor für den Freitext

    'Handler-Vars für die SplitContainer, die die Überschriften trennen sollen
    Private m_TopPainter As New HighlightPainter
    ''' <summary>
    ''' The top bar marks the clicked source box and is a child of the form. The bottom bar marks
    ''' GroupBoxEdit and is a child of SplitContainer2.Panel1, as set up in the constructor.
    ''' </summary>
    Private m_BottomPainter As New HighlightPainter

    Private WithEvents m_UntersuchungsVorschlaege As BefundStichwortListe 'Liste mit den Untersuchungsvorschlägen
    ''' <summary>
    ''' Holds the host box of the last editor shown; it stays Nothing until the first SetEditor, so
    ''' both resize handlers exit early until then.
    ''' </summary>
    Private WithEvents m_ClickedBox As GroupBox                              'die anklickte Welt
    ''' <summary>
    ''' Filled once in the constructor; SetEditor walks it to hide every editor except the one being
    ''' shown.
    ''' </summary>
    Private m_EditControls As New List(Of EintragsEditor)   'Liste mit allen Steuerelementen für die Textbearbeitung

#End Region

#Region " Properties "
    ''' <summary>
    ''' objct information provider
    ''' </summary>
    Public WriteOnly Property Provider() As PatientProvider
        Set(ByVal Value As PatientProvider)
            ' Only the field is set here; no patient is read, so the current patient appears only
            ' after the next added or changed event.
            m_Provider = Value
            ' Patient_Lesen passes this list to both finding controls, so if a patient is read
            ' before this setter runs they receive Nothing for it.
            m_UntersuchungsVorschlaege = DataProvider.BefundStichworte
            ' General tasks and tips do not depend on the patient, so they are bound once here and
            ' Patient_Lesen never clears them.
            TextEintragsListPainterGenerelleAufgaben.Source = DataProvider.Aufgaben
            m_GenerellAufgabenEditor.Source = DataProvider.Aufgaben
            TextEintragsListPainterTipps.Source = DataProvider.Tipps
            m_TippEditor.Source = DataProvider.Tipps
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Wird geworfen, wenn ein patient im Provider hinzugefügt wird
    ''' </summary>
    Private Sub m_Provider_ActivePatientAdded() Handles m_Provider.ActivePatientAdded
        ' Both provider events use the same path; SetActive decides whether anything is re-read.
        SetActive(m_Provider.ActiveEditPatient)
    End Sub

    ''' <summary>
    ''' bei Änderung an einem Patienten im Provider
    ''' </summary>
    Private Sub m_Provider_ActivePatientGeaendert() Handles m_Provider.ActivePatientGeaendert
        SetActive(m_Provider.ActiveEditPatient) 'trotzdem Patient beschreiben
    End Sub

    ''' <summary>
    ''' füllt die Labels mit dem Inhalt des Patienten, wenn der Patient wechselt
    ''' </summary>
    Private Sub SetActive(ByVal Pat As Patient)
        ' This is a reference comparison: the same patient object with changed contents is not
        ' re-read. Nothing followed by Nothing also exits, so the initial disabled state comes
        ' from the constructor's own Patient_Lesen call.
        If m_Source Is Pat Then Exit Sub

        m_Source = Pat
        Patient_Lesen()
    End Sub

    ''' <summary>
    ''' Liest den Patienten aus oder deaktiviert die Felder, wenn kein Patient geladen wurde.
    ''' </summary>
    Private Sub Patient_Lesen()
        'Eventhandling deaktivieren
        m_Initializing = True

        ' Without a patient, every patient-bound box is disabled and each painter and editor loses
        ' its source, so no stale data stays visible.
        If m_Source Is Nothing Then 'kein Patient => Deaktivieren
            GroupBoxStammdaten.Enabled = False
            GroupBoxDiagnosen.Enabled = False
            GroupBoxAufgaben.Enabled = False
            GroupBoxFreiText.Enabled = False
            GroupBoxGHM.Enabled = False
            GroupBoxAusstehend.Enabled = False
            GroupBoxEdit.Enabled = False
            GroupBoxBefunde.Enabled = False

            StammdatenControl1.Source = Nothing
            StammdatenControl1.Enabled = False
            CheckBoxVorrangig.Checked = False
            CheckBoxVorrangig.Enabled = False

            ' The two finding controls take their arguments in opposite order:
            ' AusstehendBefundControl1 takes (patient, list), while
            ' GesternHeuteMorgenBefundControl1 takes (list, patient).
            AusstehendBefundControl1.SetSource(Nothing, Nothing)
            GesternHeuteMorgenBefundControl1.SetSource(Nothing, Nothing)

            'Listen leeren
            TextEintragsListPainterDiagnosen.Source = Nothing
            BefundTextEintragsListPainter1.Source = Nothing
            TextEintragsListPainterAufgaben.Source = Nothing
            TextEintragsListPainterFreitext.Source = Nothing

            m_DiagnoseEditor.Source = Nothing
            m_BefundEditor.Source = Nothing
            m_PatAufgabenEditor.Source = Nothing
            m_FreitextEditor.Source = Nothing

            ' The bars take the control background color so they blend in. m_ClickedBox is not
            ' reset, so a later resize still places the top bar at the last box.
            m_TopPainter.Color = SystemColors.Control
            m_BottomPainter.Color = SystemColors.Control
        Else 'patient => gemachts lesen...
            Dim MINDATE As Date = #1/1/1850#

            GroupBoxStammdaten.Enabled = True
            GroupBoxDiagnosen.Enabled = True
            GroupBoxAufgaben.Enabled = True
            GroupBoxFreiText.Enabled = True
            GroupBoxGHM.Enabled = True
            GroupBoxAusstehend.Enabled = True
            GroupBoxEdit.Enabled = True
            GroupBoxBefunde.Enabled = True

            ' This assignment raises CheckedChanged, which returns early because m_Initializing is
            ' True here.
            CheckBoxVorrangig.Checked = m_Source.Vorrangig
            CheckBoxVorrangig.Enabled = True

            StammdatenControl1.Source = m_Source
            StammdatenControl1.Enabled = True

            AusstehendBefundControl1.SetSource(m_Source, m_UntersuchungsVorschlaege)
            GesternHeuteMorgenBefundControl1.SetSource(m_UntersuchungsVorschlaege, m_Source)

            'Listen neubefüllen
            TextEintragsListPainterDiagnosen.Source = m_Source.XMLPart.Diagnosen
            BefundTextEintragsListPainter1.Source = m_Source.Befunde
            TextEintragsListPainterAufgaben.Source = m_Source.XMLPart.Aufgaben
            TextEintragsListPainterFreitext.Source = m_Source.XMLPart.FreiTexte

            m_DiagnoseEditor.Source = m_Source.XMLPart.Diagnosen
            m_BefundEditor.Source = m_Source.Befunde
            m_PatAufgabenEditor.Source = m_Source.XMLPart.Aufgaben
            m_FreitextEditor.Source = m_Source.XMLPart.FreiTexte

        End If

        'Eventhandling wieder aktivieren
        m_Initializing = False

    End Sub


#Region " Constructor "
    ''' <summary>
    ''' Konstruktor
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        'Editoren erzeugen
        m_DiagnoseEditor = New EintragsEditor
        m_BefundEditor = New BefundEditor
        m_PatAufgabenEditor = New EintragsEditor
        m_GenerellAufgabenEditor = New EintragsEditor
        m_TippEditor = New EintragsEditor
        m_FreitextEditor = New EintragsEditor

        'EintragsEditor initialisieren
        m_DiagnoseEditor.Init("Diagnosen", Color.Red, Me.GroupBoxDiagnosen)
        m_BefundEditor.Init("Befunde", Color.Blue, Me.GroupBoxBefunde)
        m_PatAufgabenEditor.Init("Patientenbezogene Aufgaben", Color.Yellow, Me.GroupBoxAufgaben)
        m_GenerellAufgabenEditor.Init("Generelle Aufgaben", Color.Orange, Me.GroupBoxGenerelleAufgaben)
        m_TippEditor.Init("Tipps", Color.Violet, Me.GroupBoxTipps)
        m_FreitextEditor.Init("Freitext", Color.Green, Me.GroupBoxFreiText)

        'alles der Liste hinzufügen
        m_EditControls.Add(m_DiagnoseEditor)
        m_EditControls.Add(m_BefundEditor)
        m_EditControls.Add(m_PatAufgabenEditor)
        m_EditControls.Add(m_GenerellAufgabenEditor)
        m_EditControls.Add(m_TippEditor)
        m_EditControls.Add(m_FreitextEditor)
        'Alle unsichtbar schalten und an die Box andocken
        For Each ctrl As Control In m_EditControls
            ctrl.Visible = False
            ctrl.Dock = DockStyle.Fill
            GroupBoxEdit.Controls.Add(ctrl)
        Next

        ' BringToFront keeps the 2-pixel bars above the sibling controls they are drawn next to.
        Me.Controls.Add(m_TopPainter)
        SplitContainer2.Panel1.Controls.Add(m_BottomPainter)
        m_TopPainter.BringToFront()
        m_BottomPainter.BringToFront()

        ' m_Source is still Nothing here, so the editor starts with all patient boxes disabled.
        Patient_Lesen()
    End Sub
#End Region

    Private Sub SetEditor(ByVal NewVisibleControl As EintragsEditor)
        ' Assigning the WithEvents field moves the Resize subscription from the previous box to
        ' the new one.
        m_ClickedBox = NewVisibleControl.Host

        'alle ausblenden außer das gewünschte
        Dim ctrlToShow As Control = NewVisibleControl
        For Each ctrl As Control In m_EditControls
            If ctrl IsNot ctrlToShow Then ctrl.Visible = False
        Next
        ctrlToShow.Visible = True

        'Überschrift setzen
        GroupBoxEdit.Text = NewVisibleControl.LabelText
        ' The bar sits 3 pixels left of the box and matches its height; for example, a box with
        ' Left 10 and height 80 gets a bar at x 7, 2 wide and 80 high. The y value comes from
        ' GetControlTop.
        m_TopPainter.Location = New System.Drawing.Point(m_ClickedBox.Left - 3, GetControlTop(m_ClickedBox))
        m_TopPainter.Size = New Size(2, m_ClickedBox.Height)
        ' Uses GroupBoxEdit's own Left and Top directly, without GetControlTop.
        m_BottomPainter.Location = New System.Drawing.Point(GroupBoxEdit.Left - 3, GroupBoxEdit.Top)
        m_BottomPainter.Size = New Size(2, GroupBoxEdit.Height)
        m_TopPainter.Color = NewVisibleControl.LabelColor
        m_BottomPainter.Color = NewVisibleControl.LabelColor
    End Sub

    ''' <summary>
    ''' gibt die Top-Koordinate eines Steuerelementes in Bezug zu Mir zurück.
    ''' </summary>
    ''' <param name="Gesuchtes">Das Control, um dessen Lage es geht</param>
    ''' <returns>Lage bezüglich des Absendercontrols</returns>
    Private Function GetControlTop(ByVal Gesuchtes As Control) As Integer

        ' Gesuchtes must lie inside this control; otherwise the loop runs past the top-level
        ' parent and dereferences Nothing.
        Dim ctrl As Control = Gesuchtes, res As Integer = 0

        ' Adds each Top on the way up. For example, a box at Top 20 in a panel at Top 50 in a
        ' container at Top 30 on this control gives 20 + 50 + 30 = 100.
        While Not ctrl.Parent Is Me
            res += ctrl.Top
            ctrl = ctrl.Parent
        End While

        ' The loop stops at the direct child of Me, whose own Top is added here.
        Return res + ctrl.Top
    End Function

#Region " EventHandler für die Überschriften "

    Private Sub TextEintragsListPainterDiagnosen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextEintragsListPainterDiagnosen.Click
        ' Every heading click needs a patient, including the general task and tip lists, whose
        ' data does not depend on the patient.
        If m_Source Is Nothing Then Exit Sub

        SetEditor(m_DiagnoseEditor)
    End Sub

    Private Sub BefundTextEintragsListPainter1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BefundTextEintragsListPainter1.Click
        If m_Source Is Nothing Then Exit Sub

        SetEditor(m_BefundEditor)
    End Sub

    Private Sub TextEintragsListPainterAufgaben_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextEintragsListPainterAufgaben.Click
        If m_Source Is Nothing Then Exit Sub

        SetEditor(m_PatAufgabenEditor)
    End Sub

    Private Sub TextEintragsListPainterGenerelleAufgaben_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextEintragsListPainterGenerelleAufgaben.Click
        If m_Source Is Nothing Then Exit Sub

        SetEditor(m_GenerellAufgabenEditor)
    End Sub

    Private Sub TextEintragsListPainterTipps_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextEintragsListPainterTipps.Click
        If m_Source Is Nothing Then Exit Sub

        SetEditor(m_TippEditor)
    End Sub

    Private Sub TextEintragsListPainterFreitext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextEintragsListPainterFreitext.Click
        If m_Source Is Nothing Then Exit Sub

        SetEditor(m_FreitextEditor)
    End Sub

#End Region

    ''' <summary>
    ''' Handles the navigation event from both finding controls: it switches to the findings editor
    ''' first, then selects the entry's Befund inside it.
    ''' </summary>
    Private Sub NavigateToBefund(ByVal Befund As PatientBefund) Handles GesternHeuteMorgenBefundControl1.NavigateToBefund, AusstehendBefundControl1.NavigateToBefund
        If m_Source Is Nothing Then Exit Sub
        'Editieransicht umschalten
        SetEditor(m_BefundEditor)
        'Oberfläche anwählen
        m_BefundEditor.SetSelectedControl(Befund.Befund)

    End Sub

    Private Sub StammdatenControl1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StammdatenControl1.Click
        ' Does not check m_Source and calls the global DataProvider.PatientProvider, not
        ' m_Provider.
        DataProvider.PatientProvider.Stammdaten_Bearbeiten()
    End Sub

    ''' <summary>
    ''' Only the top bar is recalculated here; the bottom bar keeps the position from the last
    ''' SetEditor.
    ''' </summary>
    Private Sub PatientEditor_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If m_ClickedBox Is Nothing Then Exit Sub

        m_TopPainter.Location = New System.Drawing.Point(m_ClickedBox.Left - 3, GetControlTop(m_ClickedBox))
        m_TopPainter.Size = New Size(2, m_ClickedBox.Height)
    End Sub

    ''' <summary>
    ''' Runs only for the box currently assigned to m_ClickedBox, because it is declared WithEvents.
    ''' </summary>
    Private Sub m_ClickedBox_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_ClickedBox.Resize
        If m_ClickedBox Is Nothing Then Exit Sub

        m_TopPainter.Location = New System.Drawing.Point(m_ClickedBox.Left - 3, GetControlTop(m_ClickedBox))
        m_TopPainter.Size = New Size(2, m_ClickedBox.Height)
    End Sub

    Private Sub CheckBoxVorrangig_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxVorrangig.CheckedChanged
        If m_Source Is Nothing Then Exit Sub
        ' Skips the write-back while Patient_Lesen is filling the checkbox, so reading a patient
        ' never changes its Vorrangig flag.
        If m_Initializing Then Exit Sub

        m_Source.Vorrangig = CheckBoxVorrangig.Checked
    End Sub
End Class
