' A WinForms editor that shows one IAdresse in its controls and writes every user edit straight
' back to it. Assigning Adresse copies the object's values into the controls while m_Initializing
' is set, so the change handlers do not echo those values back. After that, each TextChanged or
' CheckedChanged handler pushes one field into the address. Events raised by the address refresh
' the address view and the letter-salutation combo. Events raised by the shared title list refill
' the title combo.
Imports Visite.DataProvider

Public Class Adress_Editor

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below follow whichever address is currently
    ''' assigned; assigning a new one detaches the handlers from the old.
    ''' </summary>
    Private WithEvents m_Adresse As IAdresse
    Private WithEvents m_Titel As TitelListe
    ''' <summary>
    ''' While True, control changes come from code, not the user, so every handler that writes to
    ''' m_Adresse returns early. Each block of code that sets it must reset it to False.
    ''' </summary>
    Private m_Initializing As Boolean = False

    Public Sub New()
        InitializeComponent()
        ' The title combo is filled once here, and again whenever the shared list raises Geaendert
        ' (see m_Titel_Geaendert).
        m_Titel = DataProvider.Titel
        For Each x As Titel In m_Titel
            TitelComboBox.Items.Add(x)
        Next
    End Sub

    ''' <summary>
    ''' Assigning reloads all controls at once. Assigning Nothing clears them and disables the
    ''' editor.
    ''' </summary>
    Public WriteOnly Property Adresse() As IAdresse
        Set(ByVal value As IAdresse)
            m_Adresse = value
            ReadValues()
        End Set
    End Property


    Private Sub ReadValues()
        m_Initializing = True
        If Not m_Adresse Is Nothing Then
            FirmaTextBox.Text = m_Adresse.Firma
            Firma1TextBox.Text = m_Adresse.Firma1
            StellungTextBox.Text = m_Adresse.Stellung
            FirmavoranCheckBox.Checked = m_Adresse.FirmaVoran
            Select Case m_Adresse.Geschlecht
                Case Geschlechter.maennlich : RadioButtonMaennl.Checked = True
                Case Geschlechter.weiblich : RadioButtonWeibl.Checked = True
                Case Geschlechter.unpersoenlich : RadioButtonUnpers.Checked = True
            End Select
            TitelComboBox.Text = m_Adresse.Titel
            NachnameTextBox.Text = m_Adresse.Nachname
            VornameTextBox.Text = m_Adresse.Vorname
            OrtTextBox.Text = m_Adresse.Ort
            PlzTextBox.Text = m_Adresse.PLZ
            StrasseTextBox.Text = m_Adresse.Strasse
            ' Dates before 1 Jan 1860 are shown as an empty box. For example, an unset Date
            ' (Date.MinValue, year 1) falls below the cutoff and displays blank.
            If m_Adresse.Geburtsdatum < New Date(1860, 1, 1) Then
                GeburtstagValidatedDateTextBox.Text = ""
            Else
                GeburtstagValidatedDateTextBox.Text = m_Adresse.Geburtsdatum.ToShortDateString
            End If

            EintragsEditor1.Source = m_Adresse.FonFax

            ' The suggestion list and the stored salutation are loaded here, under the flag, so
            ' filling the combo does not overwrite Briefanrede.
            BriefanredeCombo_Füllen()
            RadioButtonUnpers.Enabled = True
            Panel1.Enabled = True
            BriefanredeComboBox.Enabled = True
            TextBoxAdressansicht.Text = m_Adresse.AdressAnsicht
            Me.Enabled = True
        Else
            FirmaTextBox.Text = ""
            Firma1TextBox.Text = ""
            StellungTextBox.Text = ""
            FirmavoranCheckBox.Checked = False
            ' Resets to the male option while the flag is still set, so nothing is written to an
            ' address.
            RadioButtonMaennl.Checked = True
            TitelComboBox.Text = ""
            NachnameTextBox.Text = ""
            VornameTextBox.Text = ""
            OrtTextBox.Text = ""
            PlzTextBox.Text = ""
            StrasseTextBox.Text = ""
            BriefanredeComboBox.Text = ""
            GeburtstagValidatedDateTextBox.Text = ""
            EintragsEditor1.Source = Nothing
            TextBoxAdressansicht.Text = ""

            ' Disabling the whole editor keeps the user from typing while m_Adresse is Nothing.
            ' The handlers below dereference it without a null check.
            Me.Enabled = False
        End If
        m_Initializing = False
    End Sub

    ''' <summary>
    ''' Replaces the suggestions with the address's current Anreden, then restores its stored
    ''' Briefanrede as the text. Needs a non-null m_Adresse. Both callers set m_Initializing first,
    ''' because changing Items and Text raises TextChanged.
    ''' </summary>
    Private Sub BriefanredeCombo_Füllen()
        BriefanredeComboBox.Items.Clear()
        BriefanredeComboBox.Items.AddRange(m_Adresse.Anredevorschlaege.Anreden.ToArray)
        BriefanredeComboBox.Text = m_Adresse.Briefanrede
    End Sub

    Private Sub FirmaTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirmaTextBox.TextChanged
        If m_Initializing Then Exit Sub
        m_Adresse.Firma = FirmaTextBox.Text
    End Sub

    Private Sub Firma1TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Firma1TextBox.TextChanged
        If m_Initializing Then Exit Sub
        m_Adresse.Firma1 = Firma1TextBox.Text
    End Sub

    Private Sub StellungTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StellungTextBox.TextChanged
        If m_Initializing Then Exit Sub
        m_Adresse.Stellung = StellungTextBox.Text
    End Sub

    Private Sub FirmavoranCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirmavoranCheckBox.CheckedChanged
        If m_Initializing Then Exit Sub
        m_Adresse.FirmaVoran = FirmavoranCheckBox.Checked
    End Sub

    ''' <summary>
    ''' One handler serves all three radio buttons. A switch raises CheckedChanged twice, once for
    ''' the button being cleared and once for the one being set. Because the If chain always reads
    ''' whichever button is checked, both calls store the same value.
    ''' </summary>
    Private Sub GeschlechtChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonUnpers.CheckedChanged, RadioButtonWeibl.CheckedChanged, RadioButtonMaennl.CheckedChanged
        If m_Initializing Then Exit Sub
        If RadioButtonMaennl.Checked Then
            m_Adresse.Geschlecht = Geschlechter.maennlich
        ElseIf RadioButtonWeibl.Checked Then
            m_Adresse.Geschlecht = Geschlechter.weiblich
        ElseIf RadioButtonUnpers.Checked Then
            m_Adresse.Geschlecht = Geschlechter.unpersoenlich
        End If
    End Sub

    Private Sub TitelComboBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TitelComboBox.TextChanged
        If m_Initializing Then Exit Sub
        m_Adresse.Titel = TitelComboBox.Text
    End Sub

    Private Sub NachnameTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NachnameTextBox.TextChanged
        If m_Initializing Then Exit Sub
        m_Adresse.Nachname = NachnameTextBox.Text
    End Sub

    Private Sub VornameTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VornameTextBox.TextChanged
        If m_Initializing Then Exit Sub
        m_Adresse.Vorname = VornameTextBox.Text
    End Sub

    Private Sub StrasseTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StrasseTextBox.TextChanged
        If m_Initializing Then Exit Sub
        m_Adresse.Strasse = StrasseTextBox.Text
    End Sub

    Private Sub PlzTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlzTextBox.TextChanged
        If m_Initializing Then Exit Sub
        m_Adresse.PLZ = PlzTextBox.Text
    End Sub

    Private Sub OrtTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OrtTextBox.TextChanged
        If m_Initializing Then Exit Sub
        m_Adresse.Ort = OrtTextBox.Text
    End Sub

    Private Sub BriefanredeComboBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BriefanredeComboBox.TextChanged
        If m_Initializing Then Exit Sub
        m_Adresse.Briefanrede = BriefanredeComboBox.Text
    End Sub

    Private Sub GeburtstagValidatedDateTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeburtstagValidatedDateTextBox.TextChanged
        If m_Initializing Then Exit Sub
        ' Runs on every keystroke, so partially typed text is also parsed through ParsedDate and
        ' stored as Geburtsdatum.
        m_Adresse.Geburtsdatum = New ParsedDate(GeburtstagValidatedDateTextBox.Text).Datum
    End Sub

    ''' <summary>
    ''' No flag is needed here, because TextBoxAdressansicht has no handler that writes back to the
    ''' address.
    ''' </summary>
    Private Sub m_Adresse_AdressAnsicht_Geaendert() Handles m_Adresse.AdressAnsicht_Geaendert
        TextBoxAdressansicht.Text = m_Adresse.AdressAnsicht
    End Sub

    ''' <summary>
    ''' The flag stops a salutation that the address changed itself from being written back as if
    ''' the user had typed it.
    ''' </summary>
    Private Sub m_Adresse_BriefAnrede_AutomatischGeaendert() Handles m_Adresse.BriefAnrede_AutomatischGeaendert
        m_Initializing = True
        BriefanredeComboBox.Text = m_Adresse.Briefanrede
        m_Initializing = False
    End Sub

    ''' <summary>
    ''' Rebuilds the salutation suggestions when the address reports new ones, again under the flag.
    ''' </summary>
    Private Sub m_Adresse_AnredeVorschlaege_Geaendert() Handles m_Adresse.AnredeVorschlaege_Geaendert
        m_Initializing = True
        BriefanredeCombo_Füllen()
        m_Initializing = False
    End Sub

    ''' <summary>
    ''' Clearing and refilling Items can change the combo text, so the address's title is put back
    ''' afterwards. This is skipped when no address is loaded.
    ''' </summary>
    Private Sub m_Titel_Geaendert() Handles m_Titel.Geaendert
        m_Initializing = True
        TitelComboBox.Items.Clear()
        For Each t As Titel In m_Titel
            TitelComboBox.Items.Add(t)
        Next
        If Not m_Adresse Is Nothing Then TitelComboBox.Text = m_Adresse.Titel
        m_Initializing = False
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TitelComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TitelComboBox.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' On every resize, clears any text selection in the two combo boxes while an address is
    ''' loaded.
    ''' </summary>
    Private Sub Adress_Editor_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Not m_Adresse Is Nothing Then
            TitelComboBox.SelectionLength = 0
            BriefanredeComboBox.SelectionLength = 0
        End If
    End Sub

End Class
