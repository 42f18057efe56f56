Imports System.IO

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

        Beantworte(AddressOf Patients.ExportPatient, Datei, "geheim")
        Assert.DoesNotContain("Vorhofflimmern", File.ReadAllText(Datei))
        Assert.StartsWith("<?xml", New EinfachCrypter("geheim").DecryptData(File.ReadAllLines(Datei)(0)))

        Dim Anzahl As Integer = Patients.Count
        Dim Liste As PatientSelectionControl = New frm_Main().PatientSelectionControl1
        Dim Frage As String = "Dieser Patient existiert schon einmal." & vbNewLine & "Als neuen Patienten einfügen?"
        Assert.Equal(Frage, Beantworte(AddressOf Patients.ImportPatient, Datei, "geheim", "Nein")(2))
        Assert.Equal(Anzahl, Patients.Count)

        Beantworte(AddressOf Patients.ImportPatient, Datei, "geheim", "Ja", "OK")
        Dim Kopie As Patient = Patients.ActiveEditPatient
        Assert.Equal(Anzahl + 1, Patients.Count)
        Assert.NotEqual(Pat.Label.ID, Kopie.Label.ID)
        Assert.Equal("Export", Kopie.Nachname)
        Assert.Equal("Vorhofflimmern", Kopie.Diagnosen(0).Text)
        Assert.Contains(Kopie.Label, Liste.AllLabels.SelectMany(Function(G) G))
        Patients.SaveAll()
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
        Dim Zeilen = File.ReadAllLines(DataProvider.DataPath & "\BaseData.xml").Select(Function(z) Crypter.EncryptData(z))
        File.WriteAllLines(Datei, Zeilen)
        Dim Anzahl As Integer = DataProvider.PatientProvider.Count

        Dim Dialoge As List(Of String) = Beantworte(AddressOf DataProvider.PatientProvider.ImportPatient, Datei, "geheim", "OK")
        Assert.Equal("Daten-Paket konnte nicht gelesen werden.", Dialoge(2))
        Assert.Equal(Anzahl, DataProvider.PatientProvider.Count)
    End Sub

    ''' <summary>
    ''' Runs Aktion and answers each dialog it opens with the next of Antworten: the file name for a
    ''' file dialog, the folder for a folder dialog, the password for frm_PasswortAngabe, "Ja", "Nein"
    ''' or "OK" for a message box, or a Sub that works the dialog itself.
    ''' Returns each dialog's title, for a message box its text.
    ''' </summary>
    Friend Shared Function Beantworte(ByVal Aktion As Action, ByVal ParamArray Antworten() As Object) As List(Of String)
        Dim Gesehen As New List(Of String)
        Dim Offen As New Queue(Of Object)(Antworten)
        Dim Beantwortet As New List(Of Form)
        ' Both file dialogs open on the desktop folder; Mono reports a missing one in a message box of its own.
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
        Using T As New Timer With {.Interval = 100}
            AddHandler T.Tick,
                Sub()
                    Dim Dlg As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
                    If Dlg Is Nothing OrElse Beantwortet.Contains(Dlg) Then Return
                    Beantwortet.Add(Dlg)
                    Dim Antwort As Object = If(Offen.Count > 0, Offen.Dequeue, Nothing)
                    Dim Nachricht = Dlg.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                    Gesehen.Add(If(Nachricht Is Nothing, Dlg.Text, Nachricht.GetValue(Dlg)))
                    If Antwort Is Nothing Then
                        Dlg.DialogResult = DialogResult.Cancel
                    ElseIf TypeOf Antwort Is [Delegate] Then
                        Antwort.DynamicInvoke(Dlg)
                    ElseIf TypeOf Dlg Is frm_PasswortAngabe Then
                        CType(Dlg, frm_PasswortAngabe).TextBox1.Text = Antwort
                        CType(Dlg, frm_PasswortAngabe).OkAbortPanel1.ButtonOK.PerformClick()
                    ElseIf Nachricht IsNot Nothing Then
                        Dlg.DialogResult = If(Antwort = "Ja", DialogResult.Yes, If(Antwort = "Nein", DialogResult.No, DialogResult.OK))
                    ElseIf Dlg.Controls.OfType(Of TreeView).Any Then
                        ' Mono's folder dialog: its tree knows the dialog, whose path OK hands back.
                        Dim Baum As TreeView = Dlg.Controls.OfType(Of TreeView).First
                        CType(Baum.GetType.GetField("parentDialog", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Baum), FolderBrowserDialog).SelectedPath = Antwort
                        CType(Dlg.AcceptButton, Button).PerformClick()
                    Else
                        Dim Dateiname As ComboBox = Dlg.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                        Dateiname.Text = Antwort
                        CType(Dlg.AcceptButton, Button).PerformClick()
                    End If
                End Sub
            T.Start()
            Aktion()
        End Using
        Assert.Empty(Offen)
        Assert.Equal(Antworten.Length, Gesehen.Count)
        Return Gesehen
    End Function

End Class
