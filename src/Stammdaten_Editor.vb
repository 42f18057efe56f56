''' <summary>
''' A designer-built editor for a patient's master data. Assigning Patient copies its fields into
''' the controls through ReadValues. Each control's change handler then writes its value straight
''' back to that patient object. The shared m_Initializing flag mutes those handlers while code
''' fills the controls, so loading never writes back. The title combo is filled from the provider's
''' title list and refilled whenever that list raises Geaendert.
''' </summary>
Public Class Stammdaten_Editor

    ''' <summary>
    ''' Declared WithEvents so that m_Titel_Geaendert receives the list's Geaendert event and can
    ''' rebuild the combo items.
    ''' </summary>
    Private WithEvents m_Titel As TitelListe

    Private m_Patient As Patient
    ''' <summary>
    ''' Write-only. Every assignment reloads all controls at once, and assigning Nothing clears and
    ''' disables the editor.
    ''' </summary>
    Public WriteOnly Property Patient() As Patient
        Set(ByVal value As Patient)
            m_Patient = value
            Me.ReadValues()
        End Set
    End Property

    ''' <summary>
    ''' True only while code is pushing values into controls, so the change handlers ignore the
    ''' resulting events.
    ''' </summary>
    Private m_Initializing As Boolean = False

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_Titel = Visite.DataProvider.Titel
        For Each Titel As Titel In m_Titel
            TitelComboBox.Items.Add(Titel)
        Next
    End Sub


    Private Sub ReadValues()
        ' Must be set before any control changes, because setting Checked or Text raises the
        ' handlers below. Without it, a date loaded as blank would be parsed and written back in
        ' place of the stored date.
        m_Initializing = True

        If (m_Patient Is Nothing) = False Then
            ' Any value other than maennlich shows unchecked. The handler maps unchecked to
            ' weiblich once the user toggles the box.
            If (m_Patient.Geschlecht = Geschlechter.maennlich) Then
                CheckBoxMaennlich.Checked = True
            Else
                CheckBoxMaennlich.Checked = False
            End If

            TitelComboBox.Text = m_Patient.Titel
            NachnameTextBox.Text = m_Patient.Nachname
            VornameTextBox.Text = m_Patient.Vorname
            OrtTextBox.Text = m_Patient.Ort
            PlzTextBox.Text = m_Patient.PLZ
            StrasseTextBox.Text = m_Patient.Strasse

            ' Dates before 1 January 1860 count as unset and show blank; for example,
            ' Date.MinValue (year 1) gives an empty box. Other dates use the current culture's
            ' short date format.
            If m_Patient.Geburtsdatum < New Date(1860, 1, 1) Then
                Me.ValidatedDateTextBoxGeburtsdatum.Text = ""
            Else
                Me.ValidatedDateTextBoxGeburtsdatum.Text = m_Patient.Geburtsdatum.ToShortDateString
            End If

            If m_Patient.Aufnahmedatum < New Date(1860, 1, 1) Then
                Me.ValidatedDateTextBoxAufnahme.Text = ""
            Else
                Me.ValidatedDateTextBoxAufnahme.Text = m_Patient.Aufnahmedatum.ToShortDateString
            End If

            If m_Patient.Entlassungsdatum < New Date(1860, 1, 1) Then
                Me.ValidatedDateTextBoxEntlassung.Text = ""
            Else
                Me.ValidatedDateTextBoxEntlassung.Text = m_Patient.Entlassungsdatum.ToShortDateString
            End If

            If m_Patient.Vorgeseheneentlassung < New Date(1860, 1, 1) Then
                Me.ValidatedDateTextBoxVorgeseheneEntlassung.Text = ""
            Else
                Me.ValidatedDateTextBoxVorgeseheneEntlassung.Text = m_Patient.Vorgeseheneentlassung.ToShortDateString
            End If

            EintragsEditor1.Source = m_Patient.FonFax

            ' The editor accepts input only while a patient is assigned, which keeps the handlers
            ' from ever seeing a null m_Patient.
            Me.Enabled = True
        Else
            CheckBoxMaennlich.Checked = False
            TitelComboBox.Text = ""
            NachnameTextBox.Text = ""
            VornameTextBox.Text = ""
            OrtTextBox.Text = ""
            PlzTextBox.Text = ""
            StrasseTextBox.Text = ""
            ValidatedDateTextBoxGeburtsdatum.Text = ""
            ValidatedDateTextBoxAufnahme.Text = ""
            ValidatedDateTextBoxEntlassung.Text = ""
            ValidatedDateTextBoxVorgeseheneEntlassung.Text = ""
            ' Detaches the phone/fax entry editor so it keeps no reference to the previous
            ' patient.
            EintragsEditor1.Source = Nothing

            Me.Enabled = False
        End If

        m_Initializing = False
    End Sub

    Private Sub CheckBoxMaennlich_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxMaennlich.CheckedChanged
        ' No null check follows. The handlers rely on the editor being disabled whenever m_Patient
        ' is Nothing.
        If m_Initializing Then Exit Sub

        If CheckBoxMaennlich.Checked Then
            m_Patient.Geschlecht = Geschlechter.maennlich
        Else
            m_Patient.Geschlecht = Geschlechter.weiblich
        End If
    End Sub


    Private Sub TitelComboBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TitelComboBox.TextChanged
        If m_Initializing Then Exit Sub
        m_Patient.Titel = TitelComboBox.Text
    End Sub

    Private Sub NachnameTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NachnameTextBox.TextChanged
        If m_Initializing Then Exit Sub
        m_Patient.Nachname = NachnameTextBox.Text
    End Sub

    Private Sub VornameTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VornameTextBox.TextChanged
        If m_Initializing Then Exit Sub
        m_Patient.Vorname = VornameTextBox.Text
    End Sub

    Private Sub StrasseTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StrasseTextBox.TextChanged
        If m_Initializing Then Exit Sub
        m_Patient.Strasse = StrasseTextBox.Text
    End Sub

    Private Sub PlzTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlzTextBox.TextChanged
        If m_Initializing Then Exit Sub
        m_Patient.PLZ = PlzTextBox.Text
    End Sub

    Private Sub OrtTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OrtTextBox.TextChanged
        If m_Initializing Then Exit Sub
        m_Patient.Ort = OrtTextBox.Text
    End Sub

    Private Sub ValidatedDateTextBoxGeburtsdatum_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ValidatedDateTextBoxGeburtsdatum.TextChanged
        If m_Initializing Then Exit Sub

        ' Runs on every keystroke, so partially typed text is parsed too. Whatever ParsedDate
        ' yields for it is stored until the text is complete.
        m_Patient.Geburtsdatum = New ParsedDate(ValidatedDateTextBoxGeburtsdatum.Text).Datum
    End Sub

    Private Sub ValidatedDateTextBoxAufnahme_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ValidatedDateTextBoxAufnahme.TextChanged
        If m_Initializing Then Exit Sub

        m_Patient.Aufnahmedatum = New ParsedDate(ValidatedDateTextBoxAufnahme.Text).Datum
    End Sub

    Private Sub ValidatedDateTextBoxEntlassung_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ValidatedDateTextBoxEntlassung.TextChanged
        If m_Initializing Then Exit Sub

        m_Patient.Entlassungsdatum = New ParsedDate(ValidatedDateTextBoxEntlassung.Text).Datum
    End Sub

    Private Sub ValidatedDateTextBoxVorgeseheneEntlassung_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ValidatedDateTextBoxVorgeseheneEntlassung.TextChanged
        If m_Initializing Then Exit Sub

        m_Patient.Vorgeseheneentlassung = New ParsedDate(ValidatedDateTextBoxVorgeseheneEntlassung.Text).Datum
    End Sub

    ''' <summary>
    ''' Rebuilds the items when the shared title list changes. The flag keeps the refill from being
    ''' written to the patient as a title edit.
    ''' </summary>
    Private Sub m_Titel_Geaendert() Handles m_Titel.Geaendert
        m_Initializing = True

        TitelComboBox.Items.Clear()

        For Each Titel As Titel In m_Titel
            TitelComboBox.Items.Add(Titel)
        Next

        ' Puts the patient's own title text back after the refill. Without a patient, nothing is
        ' restored.
        If (m_Patient Is Nothing) = False Then
            TitelComboBox.Text = m_Patient.Titel
        End If

        m_Initializing = False
    End Sub
End Class
