''' <summary>
''' Tests the EKG finding in two ways: through its editor row, and through saving and reloading a
''' patient. The first test ties a BefundEditor to a list and checks that the row's controls rebuild
''' the EKG text. It also checks that typing into the details box marks the text as self-edited, and
''' that the list's colour strings carry the same text. The second test saves a patient with an EKG
''' and a lab finding, then reads the data directory with a fresh PatientProvider. It deletes the
''' patient before asserting, so a failing assertion leaves no patient behind.
''' </summary>
Public Class BefundTests

    <Fact>
    Public Sub NewEKGTextFollowsItsRow()
        Dim Befunde As New BefundTextEintragsListe()
        Dim Editor As New BefundEditor()
        Editor.Source = Befunde
        ' What the EKG button does; the editor adds the expanded row.
        Befunde.CreateEKGBefund()
        Dim EKG As EKGBefund = Befunde(0)
        Dim Row As EKGEditorItem = Editor.BorderPanel1.PanelContents.Controls.OfType(Of EKGEditorItem)().Single()
        Assert.Equal("Linkstyp, Sinusrhythmus, Herzfrequenz 72/min., normale Erregungsausbreitung und -rückbildung.", Row.TextBoxDetails.Text)

        ' Each control change must rewrite both EKG.Text and the row's text box. Heart rate 110
        ' with Steiltyp turns the rhythm into Sinustachykardie, and SelfEdited stays false.
        Row.ComboBoxLagetyp.SelectedIndex = EKGLageTypen.Steiltyp
        Row.NumericUpDownFrequenz.Value = 110
        Assert.Equal("Steiltyp, Sinustachykardie, Herzfrequenz 110/min., normale Erregungsausbreitung und -rückbildung.", EKG.Text)
        Assert.Equal(EKG.Text, Row.TextBoxDetails.Text)
        Assert.Contains(Befunde.GetColorStrings(), Function(C) C.Text = EKG.Text)
        Row.CheckBoxArrhythmie.Checked = True
        Assert.Equal("Tachyarrhythmie bei Vorhofflimmmern, mittlere Frequenz 110/min.", Row.TextBoxDetails.Text)
        Assert.False(EKG.SelfEdited)

        ' Free text typed into the box becomes the finding's text and ticks the self-edited box.
        Row.TextBoxDetails.Text = "Vorhofflattern 2:1"
        Assert.Equal("Vorhofflattern 2:1", EKG.Text)
        Assert.True(Row.CheckBoxSelbstBearbeitet.Checked)
    End Sub

    <Fact>
    Public Sub EKGAndLaborBefundSurviveSaveAndReload()
        Dim Patients As PatientProvider = DataProvider.PatientProvider
        Patients.CreateNewEmptyPatient()
        Dim Pat As Patient = Patients.ActiveEditPatient
        Pat.Nachname = "Befundtest"
        Pat.Befunde.CreateEKGBefund()
        Dim EKG As EKGBefund = Pat.Befunde(0)
        EKG.LageTyp = EKGLageTypen.Rechtstyp
        EKG.Frequenz = 50
        EKG.SelfEdited = True
        Pat.Befunde.CreateLaborBefund()
        Pat.Befunde(1).Text = "Hb 12,1 g/dl"
        Patients.SaveAll()

        ' A second provider on the same directory sees only what SaveAll wrote to disk.
        Dim Reloaded As New PatientProvider(Application.StartupPath & "\Daten\Patienten")
        Dim Befunde As BefundTextEintragsListe = Reloaded.GetTempPatient(Reloaded.Find(Function(L) L.ID = Pat.Label.ID)).Befunde
        Patients.DeleteActivePatient()

        ' The count of three is the two findings plus the list's trailing blank entry.
        Assert.Equal(3, Befunde.Count)
        Dim EKG2 As EKGBefund = Assert.IsType(Of EKGBefund)(Befunde(0))
        Assert.Equal("Rechtstyp, Sinusbradykardie, Herzfrequenz 50/min., normale Erregungsausbreitung und -rückbildung.", EKG2.Text)
        Assert.Equal(EKGLageTypen.Rechtstyp, EKG2.LageTyp)
        Assert.Equal(50, EKG2.Frequenz)
        Assert.True(EKG2.SelfEdited)
        Dim Labor As LaborBefund = Assert.IsType(Of LaborBefund)(Befunde(1))
        Assert.Equal("Labor", Labor.Kategorie)
        Assert.Equal("Hb 12,1 g/dl", Labor.Text)
    End Sub

End Class
