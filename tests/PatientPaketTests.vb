Imports System.IO

''' <summary>
''' Exports a patient to an encrypted file and imports it again, answering each dialog through
''' Beantworte.
''' </summary>
Public Class PatientPaketTests

    <Fact>
    Public Sub ExportedPatientComesBackAsNewPatientWhenItExists()
        Dim Patients As PatientProvider = DataProvider.PatientProvider
        Patients.CreateNewEmptyPatient()
        Dim Pat As Patient = Patients.ActiveEditPatient
        Pat.Nachname = "Export"
        Pat.Diagnosen(0).Text = "Vorhofflimmern"
        Patients.SaveAll()
        Dim Datei As String = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString & ".encX")

        ' The export's file and password prompts are answered with Datei and "geheim".
        Beantworte(AddressOf Patients.ExportPatient, Datei, "geheim")
        Assert.DoesNotContain("Vorhofflimmern", File.ReadAllText(Datei))
        ' The plain file does not show the diagnosis, and its first line decrypts with the same
        ' password to XML.
        Assert.StartsWith("<?xml", New EinfachCrypter("geheim").DecryptData(File.ReadAllLines(Datei)(0)))

        Dim Anzahl As Integer = Patients.Count
        ' A main window is built here so that its list can later be checked for the imported
        ' label.
        Dim Liste As PatientSelectionControl = New frm_Main().PatientSelectionControl1
        Dim Frage As String = "Dieser Patient existiert schon einmal." & vbNewLine & "Als neuen Patienten einfügen?"
        ' An import of a patient that already exists asks first; the third text returned is that
        ' question, and "Nein" leaves the count unchanged.
        Assert.Equal(Frage, Beantworte(AddressOf Patients.ImportPatient, Datei, "geheim", "Nein")(2))
        Assert.Equal(Anzahl, Patients.Count)

        ' "Ja" imports the patient as a new one with its own ID, and "OK" closes the message that
        ' follows.
        Beantworte(AddressOf Patients.ImportPatient, Datei, "geheim", "Ja", "OK")
        Dim Kopie As Patient = Patients.ActiveEditPatient
        Assert.Equal(Anzahl + 1, Patients.Count)
        Assert.NotEqual(Pat.Label.ID, Kopie.Label.ID)
        Assert.Equal("Export", Kopie.Nachname)
        Assert.Equal("Vorhofflimmern", Kopie.Diagnosen(0).Text)
        Assert.Contains(Kopie.Label, Liste.AllLabels.SelectMany(Function(G) G))
        Patients.SaveAll()
        ' A second provider reads the folder to confirm that the copy was saved.
        Dim Reloaded As New PatientProvider(Application.StartupPath & "\Daten\Patienten")
        Assert.Contains(Reloaded, Function(L) L.ID = Kopie.Label.ID)
    End Sub

    <Fact>
    Public Sub DeletedPatientComesBackWithItsID()
        Dim Patients As PatientProvider = DataProvider.PatientProvider
        Patients.CreateNewEmptyPatient()
        Patients.ActiveEditPatient.Nachname = "Geloescht"
        Dim ID As String = Patients.ActiveEditPatient.Label.ID
        Dim Datei As String = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString & ".encX")
        Beantworte(AddressOf Patients.ExportPatient, Datei, "geheim")
        ' Once the patient is deleted, the import finds no match, asks no question and keeps the
        ' original ID.
        Patients.DeleteActivePatient()

        Dim Dialoge As List(Of String) = Beantworte(AddressOf Patients.ImportPatient, Datei, "geheim", "OK")
        Assert.Equal("Import abgeschlossen.", Dialoge(2))
        Assert.Equal(ID, Patients.ActiveEditPatient.Label.ID)
        Assert.Equal("Geloescht", Patients.ActiveEditPatient.Nachname)
    End Sub

    <Fact>
    Public Sub PackageThatIsNoPatientIsRefused()
        Dim Crypter As New EinfachCrypter("geheim")
        Dim Datei As String = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString & ".encX")
        ' Each line of BaseData.xml is encrypted with the same password, so the file decrypts but
        ' does not hold a patient.
        Dim Zeilen = File.ReadAllLines(DataProvider.DataPath & "\BaseData.xml").Select(Function(z) Crypter.EncryptData(z))
        File.WriteAllLines(Datei, Zeilen)
        Dim Anzahl As Integer = DataProvider.PatientProvider.Count

        Dim Dialoge As List(Of String) = Beantworte(AddressOf DataProvider.PatientProvider.ImportPatient, Datei, "geheim", "OK")
        Assert.Equal("Daten-Paket konnte nicht gelesen werden.", Dialoge(2))
        ' The refused package adds no patient.
        Assert.Equal(Anzahl, DataProvider.PatientProvider.Count)
    End Sub

End Class
