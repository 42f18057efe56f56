''' <summary>
''' A dialog for editing a list of medication prescriptions, which also shows admission and
''' discharge date boxes. The patient constructor builds the list from the patient's medications and
''' pre-fills both dates. Callers read the edited list through Medi. The OK button follows the date
''' boxes: any change to either one rechecks both dates.
''' </summary>
Public Class frm_EntlassungsMedikation
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.AcceptButton = OkAbortPanel1.ButtonOK
        Me.CancelButton = OkAbortPanel1.ButtonAbbrechen
        ' Without a patient, the editor starts on a new list and OK stays enabled until a date box
        ' changes.
        m_Medi = New MedikamentVerordnungsListe
        EintragsEditor1.Source = m_Medi
    End Sub
    Public Sub New(ByVal Pat As Patient)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.AcceptButton = OkAbortPanel1.ButtonOK
        Me.CancelButton = OkAbortPanel1.ButtonAbbrechen
        ' OK starts disabled. Filling the date boxes below can raise TextChanged, which runs
        ' CheckOK_Button and may re-enable it.
        Me.OkAbortPanel1.ButtonOK.Enabled = False

        LabelPatient.Text = Pat.Kuerzel
        m_Medi = New MedikamentVerordnungsListe(Pat.Medikamente)
        Me.EintragsEditor1.Source = m_Medi

        ' Dates earlier than this cutoff, such as a default Date value, are shown as an empty box.
        Dim lowestDate As New Date(1860, 1, 1)
        If Pat.Aufnahmedatum < lowestDate Then
            ValidatedDateTextBoxAufnahme.Text = ""
        Else
            ValidatedDateTextBoxAufnahme.Text = Pat.Aufnahmedatum.ToShortDateString
        End If

        If Pat.Entlassungsdatum < lowestDate Then
            ValidatedDateTextBoxEntlassung.Text = ""
        Else
            ValidatedDateTextBoxEntlassung.Text = (Pat.Entlassungsdatum.ToShortDateString)
        End If


    End Sub
    Private m_Medi As MedikamentVerordnungsListe
    Public ReadOnly Property Medi() As MedikamentVerordnungsListe
        Get
            Return m_Medi
        End Get
    End Property
    Private Sub ValidatedDateTextBoxAufnahme_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ValidatedDateTextBoxAufnahme.TextChanged

        CheckOK_Button()

    End Sub
    Private Sub ValidatedDateTextBoxEntlassung_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ValidatedDateTextBoxEntlassung.TextChanged

        CheckOK_Button()

    End Sub
    Private Sub CheckOK_Button()

        Dim lowestDate As New Date(1860, 1, 1)
        Dim paufnahme As New ParsedDate(ValidatedDateTextBoxAufnahme.Text)
        Dim pentlassung As New ParsedDate(ValidatedDateTextBoxEntlassung.Text)

        ' Both dates must reach the same 1860 cutoff used when pre-filling. Whether discharge
        ' comes after admission is not checked.
        If paufnahme.Datum < lowestDate _
            OrElse pentlassung.Datum < lowestDate Then

            Me.OkAbortPanel1.ButtonOK.Enabled = False
        Else
            Me.OkAbortPanel1.ButtonOK.Enabled = True

        End If

    End Sub

End Class
