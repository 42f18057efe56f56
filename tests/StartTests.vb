Imports System.IO

' All tests share DataProvider's data beside the runner, so none runs in parallel with another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests

    <Fact>
    Public Sub StartShowsTemplatePatientInItsRoom()
        ' Constructing the main form fills its patient selection control, so the labels can be
        ' checked without showing the form.
        Dim Main As New frm_Main()
        Dim Labels As PatientLabelGroupCollection = Main.PatientSelectionControl1.AllLabels

        Assert.Equal("Stationsübersicht", Labels.Title)
        Assert.Equal("1", Labels(0).Title)
        ' StartsWith is used because the patient label's display title carries more text after the
        ' name.
        Assert.StartsWith("Muster, Max", Labels(0)(0).DisplayTitle)
        Assert.Equal("Leeres Bett", Labels(0)(1).DisplayTitle)
        Assert.Equal("2", Labels(1).Title)

        ' The first start moves the template's dates by the days since 23.03.2007.
        Dim Lbl As PatientLabel = DataProvider.PatientProvider(0)
        Assert.Equal(Date.Today.AddDays(-3), DataProvider.PatientProvider.GetTempPatient(Lbl).Aufnahmedatum)
    End Sub

    <Fact>
    Public Sub DataSurvivesSaveAndFreshLoad()
        ' The fresh providers and the direct XML reads below all load from this folder, so they
        ' only pass if SaveAll actually wrote each change to disk.
        Dim Root As String = Application.StartupPath & "\Daten"
        Dim Patients As PatientProvider = DataProvider.PatientProvider
        Patients.SetActive(Patients(0))
        Patients.ActiveEditPatient.Diagnosen(0).Text = "Diabetes mellitus"
        Dim Hausarzt As ArztLabel = Patients.ActiveEditPatient.Aerzte(0)
        DataProvider.ArztProvider.SetActive(Hausarzt)
        DataProvider.ArztProvider.ActiveEditArzt.XMLPart.Ort = "Neustadt"
        DataProvider.Tipps(0).Text = "Neuer Tipp"
        ' SaveAll must run before the fresh providers are created, or they would read the old
        ' files.
        DataProvider.SaveAll()

        Dim Doctors As New ArztProvider(Root & "\Aerzte")
        ' The doctor is looked up by ID so the check does not depend on the order of the reloaded
        ' list.
        Doctors.SetActive(Doctors.Find(Function(A) A.ID = Hausarzt.ID))
        Assert.Equal("Neustadt", Doctors.ActiveEditArzt.XMLPart.Ort)

        Dim Reloaded As New PatientProvider(Root & "\Patienten")
        Dim Pat As Patient = Reloaded.GetTempPatient(Reloaded(0))
        Assert.Equal("Diabetes mellitus", Pat.Diagnosen(0).Text)
        ' Untouched template data must survive the save alongside the edits.
        Assert.Equal("Sono", Pat.Befunde(0).Kategorie)
        ' The doctor's changed Ort shows up in the reloaded patient's doctor text.
        Assert.Equal("Hausarzt Hans Neustadt", Pat.Aerzte(0).KurzText)

        Dim BaseData As Xml.XmlNode = DataProvider.GetXML(DataProvider.DataPath & "\BaseData.xml")
        Dim Visiten As New VisitenSammlung(BaseData.SelectSingleNode("Visiten"))
        Assert.Equal(2, Visiten.AktuelleVisite.ZugeordneteZimmer.Count)
        Dim Tipps As New TextEintragsListe(BaseData.SelectSingleNode("Tipps"))
        Assert.Equal("Neuer Tipp", Tipps(0).Text)
    End Sub

    <Fact>
    Public Sub BaseDataWithoutSalutationsStartsWithTheDefaultsAndSavesThem()
        Dim Pfad As String = DataProvider.DataPath & "\BaseData.xml"
        ' Saving first makes the file on disk match the current state before it is kept as
        ' Original for restoring.
        DataProvider.SaveAll()
        Dim Original As String = File.ReadAllText(Pfad)
        Try
            Dim Doc As New Xml.XmlDocument
            Doc.Load(Pfad)
            Dim Anreden As Xml.XmlNode = Doc.SelectSingleNode("Elemente/Content/Anreden")
            Anreden.ParentNode.RemoveChild(Anreden)
            Doc.Save(Pfad)
            ' Reloading here makes DataProvider start from the file that has no Anreden node.
            Starten()

            ' An abbreviated Privatdozent is not taken for a Dozent.
            Dim Arzt As New ArztXMLPart
            Arzt.Titel = "Priv.-Doz. Dr."
            Arzt.Nachname = "Zahn"
            Assert.Equal("Sehr geehrter Herr Privatdozent Zahn,", Arzt.Briefanrede)
            ' Saving after the start writes the default salutations back into the file, which the
            ' reload below checks.
            DataProvider.SaveAll()
            Dim Geladen As New AnredeListe(DataProvider.GetXML(Pfad).SelectSingleNode("Anreden"))
            Assert.Contains(Geladen, Function(A) A.Titel = "Privatdozent")
        Finally
            ' Since all tests share this data, the file is restored and reloaded even when an
            ' assertion fails.
            File.WriteAllText(Pfad, Original)
            Starten()
        End Try
    End Sub

    ''' <summary>
    ''' Loads DataProvider's data anew, from empty fields, as a start of the program does.
    ''' </summary>
    Private Shared Sub Starten()
        ' Non-public static fields are reset to Nothing so the initializer fills them as on a
        ' first start.
        For Each Feld As Reflection.FieldInfo In GetType(DataProvider).GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
            Feld.SetValue(Nothing, Nothing)
        Next
        ' This reruns DataProvider's type initializer, which the runtime otherwise runs only once
        ' per process.
        GetType(DataProvider).TypeInitializer.Invoke(Nothing, Nothing)
    End Sub

End Class
