Imports System.Xml
Imports Visite.DataProvider

''' <summary>
''' Holds the label of every known patient as the list itself, while at most one patient at a time
''' is loaded in full as the active edit patient; each patient's data lives in its own XML file
''' named after the label ID under the base path, and the labels live in Patienten.xml.
''' </summary>
Public Class PatientProvider
  Inherits List(Of PatientLabel)

  ''' <summary>
  ''' Raised when the active patient is switched to another label or cleared, including after the
  ''' active patient is deleted.
  ''' </summary>
  Public Event ActivePatientGeaendert()
  ''' <summary>
  ''' Raised after a patient is created, imported, discharged or has its master data edited, so
  ''' listeners refresh even though the label may be unchanged.
  ''' </summary>
  Public Event ActivePatientAdded()

  ''' <summary>
  ''' A missing Patienten.xml leaves the list empty; child nodes not named Label are skipped.
  ''' </summary>
  Sub New(ByVal BasePath As String)
    m_BasePath = BasePath

    Dim Pfad As String = m_BasePath & "\Patienten.xml"
    If System.IO.File.Exists(Pfad) Then
      Dim PatientenNode As XmlNode = GetXML(Pfad)
      For Each Node As XmlNode In PatientenNode.ChildNodes
        If Node.Name = "Label" Then
          Add(New PatientLabel(Me, Node))
        End If
      Next
    End If

  End Sub

  '############# Aktive Patienten ############################

  Private m_ActiveEditPatient As Patient = Nothing
  Public ReadOnly Property ActiveEditPatient() As Patient
    Get
      Return m_ActiveEditPatient
    End Get
  End Property
  ''' <summary>
  ''' Has three cases: Nothing saves and clears the current patient, a new label saves the old
  ''' patient and loads the new one from disk, and the label already active (compared by reference)
  ''' changes nothing. Speichern runs in every case but only writes when the label list is flagged
  ''' as changed.
  ''' </summary>
  Public Sub SetActive(ByVal Label As PatientLabel)
    If Label Is Nothing Then
      If m_ActiveEditPatient IsNot Nothing Then
        '' Nun speichern!!!
        ActiveEditPatient_Speichern()
        m_ActiveEditPatient = Nothing
        RaiseEvent ActivePatientGeaendert()
      End If
    Else
      If m_ActiveEditPatient Is Nothing Then
        Dim XMLPart As PatientXMLPart = CreatePatientXMLPart(m_BasePath & "\" & Label.ID & ".xml")
        m_ActiveEditPatient = New Patient(Label, XMLPart)
        RaiseEvent ActivePatientGeaendert()
      ElseIf m_ActiveEditPatient.Label IsNot Label Then
        ''nun speichern
        ActiveEditPatient_Speichern()
        Dim XMLPart As PatientXMLPart = CreatePatientXMLPart(m_BasePath & "\" & Label.ID & ".xml")
        m_ActiveEditPatient = New Patient(Label, XMLPart)
        RaiseEvent ActivePatientGeaendert()
      End If
    End If
    Speichern()
  End Sub
  ''' <summary>
  ''' A missing file, as for a freshly generated ID, yields an empty part instead of an error, so
  ''' new and existing patients share one path.
  ''' </summary>
  Private Function CreatePatientXMLPart(ByVal Pfad As String) As PatientXMLPart
    If System.IO.File.Exists(Pfad) Then
      Dim PatientNode As XmlNode = GetXML(Pfad)
      Return New PatientXMLPart(PatientNode, DataProvider.ArztProvider)
    Else
      Return New PatientXMLPart()
    End If
  End Function
  ''' <summary>
  ''' Callers must check that an active patient exists. A label with empty KurzText is not written,
  ''' matching Speichern, which also leaves such labels out of Patienten.xml.
  ''' </summary>
  Private Sub ActiveEditPatient_Speichern()
    If m_ActiveEditPatient.Label.KurzText <> "" Then
      Dim writer As System.Xml.XmlTextWriter = GetWriter(m_BasePath & "\" & m_ActiveEditPatient.Label.ID & ".xml")
      m_ActiveEditPatient.XMLPart.Write_XML(writer)
      CloseWriter(writer)
    End If
  End Sub

  ''' <summary>
  ''' Returns the live active object when the label is active, so pending edits are seen; any other
  ''' label gets a separate copy read from disk that this provider never saves.
  ''' </summary>
  Public Function GetTempPatient(ByVal Lbl As PatientLabel) As Patient
    If m_ActiveEditPatient IsNot Nothing AndAlso Lbl Is m_ActiveEditPatient.Label Then
      Return m_ActiveEditPatient
    Else
      Dim XMLPart As PatientXMLPart = CreatePatientXMLPart(m_BasePath & "\" & Lbl.ID & ".xml")
      Return New Patient(Lbl, XMLPart)
    End If
  End Function

  ''' <summary>
  ''' The empty string and -1 mean that no room or bed is preset. The dialog edits NewP directly; on
  ''' cancel nothing is added and the current active patient stays.
  ''' </summary>
  Public Sub CreateNewPatient(Optional ByVal ZimmerNr As String = "", Optional ByVal BettNr As Integer = -1)
    Dim Lbl As New PatientLabel(Me, System.Guid.NewGuid.ToString)
    Dim XMLPart As PatientXMLPart = CreatePatientXMLPart(m_BasePath & "\" & Lbl.ID & ".xml")
    Dim NewP As New Patient(Lbl, XMLPart)

    If ZimmerNr <> "" Then
      NewP.Label.Zimmernummer = ZimmerNr
    End If
    If BettNr <> -1 Then
      NewP.Label.Bettnummer = BettNr
    End If

    NewP.Aufnahmedatum = Date.Today

    Dim frm As New frm_Stammdaten_Bearbeiten(NewP)
    frm.Text = "Neuen Patienten aufnehmen"
    If frm.ShowDialog() = DialogResult.OK Then
      ' The old patient must be saved here because the assignment below replaces it without going
      ' through SetActive.
      If m_ActiveEditPatient IsNot Nothing Then
        'Alten Patienten speichern
        ActiveEditPatient_Speichern()
      End If
      Add(Lbl)
      m_ActiveEditPatient = NewP

      RaiseEvent ActivePatientAdded()
    End If
  End Sub
  ''' <summary>
  ''' Same as CreateNewPatient without the dialog, so the patient is always added.
  ''' </summary>
  Public Sub CreateNewEmptyPatient()
    Dim Lbl As New PatientLabel(Me, System.Guid.NewGuid.ToString)
    Dim XMLPart As PatientXMLPart = CreatePatientXMLPart(m_BasePath & "\" & Lbl.ID & ".xml")
    Dim NewP As New Patient(Lbl, XMLPart)
    NewP.Aufnahmedatum = Date.Today

    If m_ActiveEditPatient IsNot Nothing Then
      'Alten Patienten speichern
      ActiveEditPatient_Speichern()
    End If
    Add(Lbl)
    m_ActiveEditPatient = NewP
    RaiseEvent ActivePatientAdded()
  End Sub
  ''' <summary>
  ''' Editing a clone means a cancelled dialog leaves the active patient untouched; only on OK are
  ''' the values copied back with ReadValues. The discharge date is preset to today but can be
  ''' changed in the dialog.
  ''' </summary>
  Public Sub Patient_Entlassen()
    If m_ActiveEditPatient Is Nothing Then Exit Sub

    Dim Clone As Patient = m_ActiveEditPatient.CreateClone
    Clone.Entlassungsdatum = Date.Today

    Dim frm As New frm_Stammdaten_Bearbeiten(Clone)
    frm.Text = "Patienten entlassen"
    If frm.ShowDialog() = DialogResult.OK Then
      m_ActiveEditPatient.ReadValues(Clone)
      m_ActiveEditPatient.RaiseChanged()
      RaiseEvent ActivePatientAdded()
    End If
  End Sub
  ''' <summary>
  ''' Same clone-and-copy-back pattern as Patient_Entlassen, without presetting any date.
  ''' </summary>
  Public Sub Stammdaten_Bearbeiten()
    If m_ActiveEditPatient Is Nothing Then Exit Sub

    Dim Clone As Patient = m_ActiveEditPatient.CreateClone

    Dim frm As New frm_Stammdaten_Bearbeiten(Clone)
    frm.Text = "Stammdaten bearbeiten"
    If frm.ShowDialog() = DialogResult.OK Then
      m_ActiveEditPatient.ReadValues(Clone)
      m_ActiveEditPatient.RaiseChanged()
      RaiseEvent ActivePatientAdded()
    End If
  End Sub
  ''' <summary>
  ''' Deletes the patient's data file without saving it first, then flags the list so Speichern
  ''' rewrites Patienten.xml without the removed label.
  ''' </summary>
  Public Sub DeleteActivePatient()
    If m_ActiveEditPatient Is Nothing Then Exit Sub
    'Löschen
    Dim Pfad As String = m_BasePath & "\" & m_ActiveEditPatient.Label.ID & ".xml"
    If System.IO.File.Exists(Pfad) Then System.IO.File.Delete(Pfad)

    Remove(m_ActiveEditPatient.Label)
    m_ActiveEditPatient = Nothing
    m_Geaendert = True
    Speichern() 'Label Liste
    RaiseEvent ActivePatientGeaendert()
  End Sub

  '#############################################################################################
  Private m_BasePath As String = ""
  Private m_Geaendert As Boolean = False
  ''' <summary>
  ''' True when the label list differs from Patienten.xml; only Speichern resets it.
  ''' </summary>
  Public Property Geaendert() As Boolean
    Get
      Return m_Geaendert
    End Get
    Set(ByVal value As Boolean)
      m_Geaendert = value
    End Set
  End Property
  ''' <summary>
  ''' Rewrites the whole file from the current list each time, one Label element per label with
  ''' non-empty KurzText.
  ''' </summary>
  Public Sub Speichern()
    If m_Geaendert Then
      Dim Pfad As String = m_BasePath & "\Patienten.xml"
      Dim writer As System.Xml.XmlTextWriter = GetWriter(Pfad)
      For Each lbl As PatientLabel In Me
        If lbl.KurzText <> "" Then
          writer.WriteStartElement("Label")
          lbl.Write_XML(writer)
          writer.WriteEndElement()
        End If
      Next
      CloseWriter(writer)
      m_Geaendert = False
    End If
  End Sub
  ''' <summary>
  ''' Writes the label list first, then the active patient's data file.
  ''' </summary>
  Public Sub SaveAll()
    Speichern()
    If m_ActiveEditPatient IsNot Nothing Then ActiveEditPatient_Speichern()
  End Sub

  ''' <summary>
  ''' A label counts as current when its discharge date lies before BaseDate. Active patients come
  ''' back as the live object, all others as separate copies from GetTempPatient.
  ''' </summary>
  Public Function TempAktuellePatienten() As List(Of Patient)
    Dim Lst As New List(Of Patient)
    Dim BaseDate As New DateTime(1860, 1, 1)
    For Each lbl As PatientLabel In Me
      If lbl.Entlassungsdatum < BaseDate Then
        Lst.Add(GetTempPatient(lbl))
      End If
    Next
    Return Lst
  End Function

  ''' <summary>
  ''' Writes the patient package as plain XML to a temporary file, reads it back line by line,
  ''' encrypts each line on its own with the entered password and writes one output line per input
  ''' line. Cancelling either dialog stops before any file is written.
  ''' </summary>
  Public Sub ExportPatient()
    If m_ActiveEditPatient Is Nothing Then Exit Sub

    Dim Dlg As New SaveFileDialog()
    Dlg.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
    Dlg.Filter = "Verschlüsselte Dateien (*.encX)|*.encX"
    Dlg.FilterIndex = 1
    Dlg.RestoreDirectory = True
    Dlg.OverwritePrompt = True

    If Dlg.ShowDialog() = DialogResult.OK Then
      '' Passwort abfragen

      Dim frmPW As New frm_PasswortAngabe()
      If frmPW.ShowDialog() <> DialogResult.OK Then
        Exit Sub
      End If
      '' Xml erstellen
      Dim Pfad As String = Application.StartupPath & "\TmpDecrypted.xml"
      If System.IO.File.Exists(Pfad) Then System.IO.File.Delete(Pfad)
      Dim PatPkt As New PatientPaket(m_ActiveEditPatient.Label, m_ActiveEditPatient.XMLPart)
      Dim writer As System.Xml.XmlTextWriter = GetWriter(Pfad)
      PatPkt.Write_XML(writer)
      CloseWriter(writer)

      Dim ListeIn As New List(Of String)
      Using reader As New System.IO.StreamReader(Pfad)
        Dim l As String = reader.ReadLine
        While Not l Is Nothing
          ListeIn.Add(l)
          l = reader.ReadLine
        End While
        reader.Close()
      End Using

      '' Verschlüsseln
      Dim Encryptor As New EinfachCrypter(frmPW.TextBox1.Text)
      Dim ListeOut As New List(Of String)
      For Each str As String In ListeIn
        ListeOut.Add(Encryptor.EncryptData(str))
      Next
      '' Speichern
      Using dataStream As New System.IO.StreamWriter(Dlg.FileName)
        For Each str As String In ListeOut
          dataStream.WriteLine(str)
        Next
        dataStream.Close()
      End Using

      If System.IO.File.Exists(Pfad) Then System.IO.File.Delete(Pfad)
    End If
  End Sub
  ''' <summary>
  ''' Reverses ExportPatient: each line is decrypted on its own, the lines are written to the same
  ''' temporary file, and that file is parsed as a patient package. An empty input file makes the
  ''' method do nothing and skips the password prompt.
  ''' </summary>
  Public Sub ImportPatient()
    Dim OFD As New OpenFileDialog
    OFD.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
    OFD.Filter = "Verschlüsselte Dateien (*.encX)|*.encX"
    OFD.FilterIndex = 1
    OFD.RestoreDirectory = True

    If OFD.ShowDialog() = DialogResult.OK Then
      Dim stream As System.IO.Stream = OFD.OpenFile
      If Not stream Is Nothing Then
        Dim ListeIn As New List(Of String)
        Using reader As New System.IO.StreamReader(stream)
          Dim l As String = reader.ReadLine
          While Not l Is Nothing
            ListeIn.Add(l)
            l = reader.ReadLine
          End While
          reader.Close()
        End Using
        stream.Close()

        '' Passwort abfragen
        If ListeIn.Count > 0 Then
          Dim frmPW As New frm_PasswortAngabe()
          If frmPW.ShowDialog() <> DialogResult.OK Then
            Exit Sub
          End If
          '' Entschlüsseln
          Dim Encryptor As New EinfachCrypter(frmPW.TextBox1.Text)
          Dim ListeOut As New List(Of String)
          For Each str As String In ListeIn
            ListeOut.Add(Encryptor.DecryptData(str))
          Next
          Dim Pfad As String = Application.StartupPath & "\TmpDecrypted.xml"
          If System.IO.File.Exists(Pfad) Then System.IO.File.Delete(Pfad)
          Using dataStream As New System.IO.StreamWriter(Pfad)
            For Each str As String In ListeOut
              dataStream.WriteLine(str)
            Next
            dataStream.Close()
          End Using

          Dim TmpXMLNode As XmlNode = GetXML(Pfad)

          Dim Paket As New PatientPaket(TmpXMLNode)
          ' A package that cannot be parsed, for example because the password was wrong, is
          ' reported and the import ends.
          If Paket.IsInitialized = False Then
            MessageBox.Show("Daten-Paket konnte nicht gelesen werden.", "Visite", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
          End If
          ' If a data file with the imported ID already exists, the user chooses between importing
          ' under a new ID and skipping the import.
          If System.IO.File.Exists(m_BasePath & "\" & Paket.Label.ID & ".xml") Then
            If MessageBox.Show("Dieser Patient existiert schon einmal." & vbNewLine & "Als neuen Patienten einfügen?", "Visite", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
              AddAndSetActive(Paket, True)
            End If
          Else
            AddAndSetActive(Paket, False)
          End If
          If System.IO.File.Exists(Pfad) Then System.IO.File.Delete(Pfad)
        End If
      End If
    End If
  End Sub
  ''' <summary>
  ''' The data file is written before SetActive, so SetActive loads the imported data back from
  ''' disk. Setting m_Geaendert makes the Speichern inside SetActive write the label list including
  ''' the new label. SetActive also saves the previously active patient and raises
  ''' ActivePatientGeaendert before ActivePatientAdded is raised here.
  ''' </summary>
  Private Sub AddAndSetActive(ByVal Paket As PatientPaket, ByVal CreateNewID As Boolean)
    ' An ID that is no plain file name would put the file outside the patient folder, so it gets
    ' a new one, as a patient that exists already does.
    If CreateNewID OrElse Paket.Label.ID.IndexOfAny(System.IO.Path.GetInvalidFileNameChars) > -1 OrElse Paket.Label.ID.Contains("\") Then
      Paket.Label.ID = System.Guid.NewGuid.ToString
    End If

    Dim writer As System.Xml.XmlTextWriter = GetWriter(m_BasePath & "\" & Paket.Label.ID & ".xml")
    Paket.XMLPart.Write_XML(writer)
    CloseWriter(writer)

    Add(Paket.Label)
    m_Geaendert = True
    SetActive(Paket.Label)
    RaiseEvent ActivePatientAdded()

    MessageBox.Show("Import abgeschlossen.", "Visite", MessageBoxButtons.OK, MessageBoxIcon.Information)
  End Sub

End Class
