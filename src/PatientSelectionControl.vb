''' <summary>
''' A user control that lets the user browse patients in one of several display modes and passes the
''' chosen patient on to the shared patient provider. Toolbar clicks and the provider's
''' ActivePatientAdded event both go through SetModus. SetModus replaces PatientSelector1's item
''' source with a source for that mode, built with the last selected label, and ReadUpDown then sets
''' which command panel buttons are enabled. When the selection changes, the chosen item is reduced
''' to its label and handed to the provider through SetSelected. Init must run before any selection
''' change, because m_Provider is only assigned there.
''' </summary>
Public Class PatientSelectionControl
    Inherits System.Windows.Forms.UserControl

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Start has no toolbar button, so the first SetModus after construction always rebuilds the
    ''' source. Setting m_Modus back to Start is also how callers force SetModus to rebuild the mode
    ''' it is already in.
    ''' </summary>
    Private m_Modus As PatientAnzeigeModi = PatientAnzeigeModi.Start

    Private WithEvents m_Provider As PatientProvider

    ''' <summary>
    ''' The last label sent to the provider; each new item source is constructed with it.
    ''' </summary>
    Private m_SelectedLabel As PatientLabel

    Private Sub SetSelected(ByVal Label As PatientLabel)

        ' This reference check skips SetActive when the selector reports the same label again,
        ' including Nothing followed by Nothing.
        If m_SelectedLabel Is Label Then Return

        m_SelectedLabel = Label
        m_Provider.SetActive(m_SelectedLabel)

    End Sub
    ''' <summary>
    ''' Sets Title on the collection returned by the current item source, based on the mode; in
    ''' Start mode no case matches and the title is left as the source supplied it.
    ''' </summary>
    Public ReadOnly Property AllLabels() As PatientLabelGroupCollection
        Get
            Dim Result As PatientLabelGroupCollection = PatientSelector1.ItemSource.AllLabels

            Select Case m_Modus

                Case PatientAnzeigeModi.ABisZ
                    Result.Title = "Patienten sortiert"
                Case PatientAnzeigeModi.Entlassene
                    Result.Title = "Entlassene Patienten"
                Case PatientAnzeigeModi.Alle
                    Result.Title = "Alle Patienten"
                Case PatientAnzeigeModi.Spezial
                    Result.Title = "Spezial-Suche"
                Case PatientAnzeigeModi.Zimmer
                    Result.Title = "Stationsübersicht"
            End Select

            Return Result
        End Get
    End Property
    ''' <summary>
    ''' Only the station view is rebuilt here, bypassing SetModus's equal-mode check; in any other
    ''' mode this does nothing.
    ''' </summary>
    Public Sub Reset()
        If m_Modus = PatientAnzeigeModi.Zimmer Then
            PatientSelector1.ItemSource = New PatientStationsSelectorSource(m_SelectedLabel)
            ReadUpDown()
        End If
    End Sub
    Public Sub Init()

        ' Assigning the WithEvents field is what connects m_Provider_ActivePatientAdded to this
        ' provider.
        m_Provider = DataProvider.PatientProvider


        SetModus(PatientAnzeigeModi.Zimmer)
    End Sub

    Private Sub SetModus(ByVal NewModus As PatientAnzeigeModi)

        ' The mode already shown is not rebuilt unless m_Modus was first reset to Start.
        If m_Modus = NewModus Then Return

        m_Modus = NewModus

        ' Every button is cleared before one is checked, so exactly one is checked for the five
        ' handled modes. Start has no case, so it leaves all buttons unchecked and the item source
        ' unchanged.
        ToolStripButtonABisZ.Checked = False
        ToolStripButtonStation.Checked = False
        ToolStripButtonEntlassen.Checked = False
        ToolStripButtonAlle.Checked = False
        ToolStripButtonSpezial.Checked = False


        Select Case m_Modus

            Case PatientAnzeigeModi.ABisZ
                ToolStripButtonABisZ.Checked = True
                PatientSelector1.ItemSource = New PatientNormalSelectorSource(m_Modus, m_SelectedLabel)

            Case PatientAnzeigeModi.Alle
                ToolStripButtonAlle.Checked = True
                PatientSelector1.ItemSource = New PatientNormalSelectorSource(m_Modus, m_SelectedLabel)

            Case PatientAnzeigeModi.Entlassene
                ToolStripButtonEntlassen.Checked = True
                PatientSelector1.ItemSource = New PatientNormalSelectorSource(m_Modus, m_SelectedLabel)

            Case PatientAnzeigeModi.Zimmer
                ToolStripButtonStation.Checked = True
                PatientSelector1.ItemSource = New PatientStationsSelectorSource(m_SelectedLabel)

            Case PatientAnzeigeModi.Spezial
                ToolStripButtonSpezial.Checked = True
                PatientSelector1.ItemSource = New PatientSuchSelectorSource(m_SelectedLabel)

        End Select

        ' A new source can change or clear SelectedItem, so the button states are read again.
        ReadUpDown()

    End Sub


    Private Sub ToolStripButtonStation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonStation.Click
        SetModus(PatientAnzeigeModi.Zimmer)
    End Sub

    Private Sub ToolStripButtonABisZ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonABisZ.Click
        SetModus(PatientAnzeigeModi.ABisZ)
    End Sub

    Private Sub ToolStripButtonEntlassen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonEntlassen.Click
        SetModus(PatientAnzeigeModi.Entlassene)
    End Sub

    Private Sub ToolStripButtonAlle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonAlle.Click
        SetModus(PatientAnzeigeModi.Alle)
    End Sub

    Private Sub ToolStripButtonSpezial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSpezial.Click
        ' The mode is only changed when Edit returns True. Resetting to Start makes SetModus
        ' create a new search source even when Spezial is already shown.
        If DataProvider.SuchEinstellungen.Edit Then
            m_Modus = PatientAnzeigeModi.Start
            SetModus(PatientAnzeigeModi.Spezial)
        End If
    End Sub

    Public Sub Patient_Aufnehmen()

        Dim StrZimmer As String = ""
        ' These defaults are what CreateNewPatient receives when nothing is selected or the
        ' selected item has some other type.
        Dim NrBett As Integer = -1

        If PatientSelector1.SelectedItem IsNot Nothing Then


            Dim PatientItem As StationsPatientItem
            Dim Bett As StationsBettItem
            Dim Zimmer As StationsZimmerItem

            ' Select Case on a Type compares exact types, so subclasses of these items match no
            ' case. A room item fills in only the room, so NrBett stays at -1.
            Select Case PatientSelector1.SelectedItem.GetType
                Case GetType(StationsPatientItem)
                    PatientItem = PatientSelector1.ItemSource.SelectedItem
                    StrZimmer = PatientItem.Bett.Zimmer.Text
                    NrBett = PatientItem.Bett.BettNr
                Case GetType(StationsBettItem)
                    Bett = PatientSelector1.ItemSource.SelectedItem
                    StrZimmer = Bett.Zimmer.Text
                    NrBett = Bett.BettNr
                Case GetType(StationsZimmerItem)
                    Zimmer = PatientSelector1.ItemSource.SelectedItem
                    StrZimmer = Zimmer.Text
            End Select


        End If

        ' This runs whether or not a station item was selected.
        DataProvider.PatientProvider.CreateNewPatient(StrZimmer, NrBett)
    End Sub


    Private Sub CommandPanel1_AddNew() Handles CommandPanel1.AddNew
        Patient_Aufnehmen()
    End Sub

    Private Sub Patient_Entlassen()
        DataProvider.PatientProvider.Patient_Entlassen()
    End Sub
    ''' <summary>
    ''' Chooses the view in which the newly active patient will be shown. A discharge date before
    ''' 1860 counts as not discharged.
    ''' </summary>
    Private Sub m_Provider_ActivePatientAdded() Handles m_Provider.ActivePatientAdded


        Dim BaseDate As Date = #01/01/1860#

        Dim NewModus As PatientAnzeigeModi
        Dim OldModus As PatientAnzeigeModi

        OldModus = m_Modus
        ' Forcing Start makes SetModus rebuild the source even when NewModus equals OldModus, so
        ' the added patient is loaded.
        m_Modus = PatientAnzeigeModi.Start

        ' For example, a patient who is not discharged, added while the Entlassene view is shown,
        ' moves the view to Zimmer. A discharged patient added from Zimmer or ABisZ moves it to
        ' Entlassene. In every other case the old mode is kept.
        If m_Provider.ActiveEditPatient.Entlassungsdatum < BaseDate Then
            If OldModus = PatientAnzeigeModi.Entlassene Then
                NewModus = PatientAnzeigeModi.Zimmer
            Else
                NewModus = OldModus
            End If
        Else
            Select Case OldModus
                Case PatientAnzeigeModi.Zimmer, PatientAnzeigeModi.ABisZ
                    NewModus = PatientAnzeigeModi.Entlassene
                Case Else
                    NewModus = OldModus
            End Select
        End If

        ' The label is set before SetModus, so the rebuilt source is constructed with the new
        ' patient's label.
        m_SelectedLabel = m_Provider.ActiveEditPatient.Label

        SetModus(NewModus)

        ReadUpDown()

    End Sub

    Private Sub PatientSelector1_Selection_Changed() Handles PatientSelector1.Selection_Changed
        Dim selection As PatientSelectorItem = PatientSelector1.SelectedItem
        If selection IsNot Nothing Then
            ' Only these three exact item types carry a patient label. Any other item, such as a
            ' bed or room, clears the active patient.
            If selection.GetType Is GetType(StationsPatientItem) Then
                Dim StationsItem As StationsPatientItem = selection
                SetSelected(StationsItem.Label)

            ElseIf selection.GetType Is GetType(SortedPatientSelectorItem) Then
                Dim SortItem As SortedPatientSelectorItem = selection
                SetSelected(SortItem.Label)

            ElseIf selection.GetType Is GetType(PatientSuchItem) Then
                Dim SearchItem As PatientSuchItem = selection
                SetSelected(SearchItem.Label)
            Else
                SetSelected(Nothing)
            End If
        Else
            SetSelected(Nothing)
        End If

        ReadUpDown()

    End Sub

    ''' <summary>
    ''' Copies the selected item's capability flags to the command panel. With no selection, every
    ''' action except AddNew is disabled.
    ''' </summary>
    Private Sub ReadUpDown()
        Dim selection As PatientSelectorItem = PatientSelector1.SelectedItem
        If selection Is Nothing Then

            CommandPanel1.DeleteEnabled = False
            CommandPanel1.MoveDownEnabled = False
            CommandPanel1.MoveUpEnabled = False
            CommandPanel1.EditEnabled = False

        Else

            ' The Delete button discharges the patient (see CommandPanel1_Delete), so it follows
            ' CanEntlassen.
            CommandPanel1.DeleteEnabled = selection.CanEntlassen
            CommandPanel1.MoveDownEnabled = selection.CanMoveDown
            CommandPanel1.MoveUpEnabled = selection.CanMoveUp
            CommandPanel1.EditEnabled = selection.CanDelete

        End If

    End Sub

    
    ''' <summary>
    ''' Discharging changes the item's state, so the button states are read again afterwards.
    ''' </summary>
    Private Sub CommandPanel1_Delete() Handles CommandPanel1.Delete
        Patient_Entlassen()
        ReadUpDown()
    End Sub

    Private Sub CommandPanel1_Edit() Handles CommandPanel1.Edit
        DataProvider.PatientProvider.Stammdaten_Bearbeiten()
    End Sub

    Private Sub CommandPanel1_MoveDown() Handles CommandPanel1.MoveDown
        Dim selection As PatientSelectorItem = PatientSelector1.SelectedItem
        If selection IsNot Nothing Then
            ' Reordering is left to the item itself.
            selection.MoveDown()
        End If
    End Sub

    Private Sub CommandPanel1_MoveUp() Handles CommandPanel1.MoveUp
        Dim selection As PatientSelectorItem = PatientSelector1.SelectedItem
        If selection IsNot Nothing Then
            selection.MoveUp()
        End If
    End Sub
End Class
