''' <summary>
''' Dialog that edits a search-settings object in place. The constructor stores the given settings
''' and fills the controls from them. Each checkbox and radio handler then writes its change
''' straight back to that same object. A loading flag makes the handlers ignore events raised while
''' the controls are being filled. The OK button stays disabled while no keyword is selected.
''' </summary>
Public Class frm_SpezialSuche
    Private m_Einstellungen As SuchEinstellungen
    Private m_Initializing As Boolean = False
    ''' <summary>
    ''' Keyword list fetched at load. List box items are added in this exact order, so an item index
    ''' is also an index into this list.
    ''' </summary>
    Private Vorhandene As List(Of String)
    Public Sub New(ByVal Einstellungen As SuchEinstellungen)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        AcceptButton = OkAbortPanel1.ButtonOK
        CancelButton = OkAbortPanel1.ButtonAbbrechen
        m_Einstellungen = Einstellungen
        ' Must run after m_Einstellungen is assigned, because loading reads and prunes that
        ' object.
        ReadEinstellungen()
    End Sub
    Private Sub ReadEinstellungen()
        ' Adding checked items and setting radio buttons raises the handlers below, and this flag
        ' makes them return early.
        m_Initializing = True

        Vorhandene = DataProvider.BefundStichworte.ShortWordsNormal
        ' Stale entries are gathered first and removed afterwards, since removing from
        ' SelectedBefunde while looping over it would fail. For example, saved {"A","X"} with
        ' available {"A","B"} leaves {"A"}.
        Dim außerhalbDerListe As New List(Of String)
        For Each befund As String In m_Einstellungen.SelectedBefunde
            If Not Vorhandene.Contains(befund) Then
                außerhalbDerListe.Add(befund)
            End If
        Next
        For Each befund As String In außerhalbDerListe
            m_Einstellungen.SelectedBefunde.Remove(befund)
        Next
        For Each s As String In Vorhandene
            If m_Einstellungen.SelectedBefunde.Contains(s) Then
                CheckedListBoxBefundAuswahl.Items.Add(s, True)
            Else
                CheckedListBoxBefundAuswahl.Items.Add(s, False)
            End If
        Next
        Select Case m_Einstellungen.ZeitBereich
            Case SuchEinstellungsZeitbereiche.Aktuelle : RadioButtonZB_Aktuell.Checked = True
            Case SuchEinstellungsZeitbereiche.Alle : RadioButtonZB_Alle.Checked = True
            Case SuchEinstellungsZeitbereiche.Entlassene : RadioButtonZB_Entlassen.Checked = True
            Case SuchEinstellungsZeitbereiche.VierzehnTage : RadioButtonZB_Vierzehn.Checked = True
        End Select
        Select Case m_Einstellungen.BefundAuswahl
            Case SuchEinstellungsBefundAuswahlen.FehlendUndLeer : RadioButtonSN_FehlUndLeer.Checked = True
            Case SuchEinstellungsBefundAuswahlen.Leer : RadioButtonSN_Leer.Checked = True
            Case SuchEinstellungsBefundAuswahlen.Befunde : RadioButtonSN_Befund.Checked = True
        End Select
        ' Sets the initial OK state that ItemCheck keeps up to date later.
        If CheckedListBoxBefundAuswahl.CheckedItems.Count = 0 Then OkAbortPanel1.ButtonOK.Enabled = False
        m_Initializing = False
    End Sub

    Private Sub CheckedListBoxBefundAuswahl_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles CheckedListBoxBefundAuswahl.ItemCheck
        If m_Initializing Then Exit Sub
        ' Valid only because the items were added in the same order as Vorhandene.
        Dim Auswahl As String = Vorhandene(e.Index)
        ' ItemCheck fires before the box updates its state, so NewValue is used here rather than
        ' CheckedItems.
        If e.NewValue = CheckState.Checked Then
            If Not m_Einstellungen.SelectedBefunde.Contains(Auswahl) Then m_Einstellungen.SelectedBefunde.Add(Auswahl)
        Else
            If m_Einstellungen.SelectedBefunde.Contains(Auswahl) Then m_Einstellungen.SelectedBefunde.Remove(Auswahl)
        End If
        If m_Einstellungen.SelectedBefunde.Count = 0 Then
            OkAbortPanel1.ButtonOK.Enabled = False
        Else
            OkAbortPanel1.ButtonOK.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Shared by all four buttons. It fires both for the button being cleared and the one being
    ''' set, and the chain simply stores whichever button is checked now.
    ''' </summary>
    Private Sub RadioButtonZB_Aktuell_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButtonZB_Aktuell.CheckedChanged, RadioButtonZB_Entlassen.CheckedChanged, RadioButtonZB_Alle.CheckedChanged, RadioButtonZB_Vierzehn.CheckedChanged
        If m_Initializing Then Exit Sub
        If RadioButtonZB_Aktuell.Checked Then m_Einstellungen.ZeitBereich = SuchEinstellungsZeitbereiche.Aktuelle _
        Else If RadioButtonZB_Alle.Checked Then m_Einstellungen.ZeitBereich = SuchEinstellungsZeitbereiche.Alle _
        Else If RadioButtonZB_Entlassen.Checked Then m_Einstellungen.ZeitBereich = SuchEinstellungsZeitbereiche.Entlassene _
        Else If RadioButtonZB_Vierzehn.Checked Then m_Einstellungen.ZeitBereich = SuchEinstellungsZeitbereiche.VierzehnTage
    End Sub

    ''' <summary>
    ''' Works the same way as the time-range handler, but for the keyword-selection mode.
    ''' </summary>
    Private Sub RadioButtonSN_FehlUndLeer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonSN_FehlUndLeer.CheckedChanged, RadioButtonSN_Leer.CheckedChanged, RadioButtonSN_Befund.CheckedChanged
        If m_Initializing Then Exit Sub
        If RadioButtonSN_FehlUndLeer.Checked Then m_Einstellungen.BefundAuswahl = SuchEinstellungsBefundAuswahlen.FehlendUndLeer _
        Else If RadioButtonSN_Leer.Checked Then m_Einstellungen.BefundAuswahl = SuchEinstellungsBefundAuswahlen.Leer _
        Else If RadioButtonSN_Befund.Checked Then m_Einstellungen.BefundAuswahl = SuchEinstellungsBefundAuswahlen.Befunde
    End Sub

End Class
