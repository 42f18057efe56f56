Imports System.IO

''' <summary>
''' The jobs behind frm_Main's menu items for letters, rounds and suggestions, each clicked with its
''' dialogs answered through Beantworte.
''' </summary>
Public Class OptionenTests

    ''' <summary>
    ''' Two letter files are placed directly in the letters folder, and only the one whose write
    ''' time stays current is expected in the export.
    ''' </summary>
    <Fact>
    Public Sub NewLettersGoToAnotherFolderButNotIntoTheLettersFolder()
        Dim Neu As String = DataProvider.BriefePath & "\Export Neu.doc"
        Dim Alt As String = DataProvider.BriefePath & "\Export Alt.doc"
        File.WriteAllText(Neu, "neu")
        File.WriteAllText(Alt, "alt")
        ' Back-dating Alt by eight days makes it the file the export is expected to leave out,
        ' while Neu keeps today's write time.
        File.SetLastWriteTime(Alt, Date.Today.AddDays(-8))
        ' A fresh folder named by a new GUID under the temp path, so no files from an earlier run
        ' can satisfy the assertions; Finally deletes it recursively.
        Dim Ziel As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString)).FullName
        ' A main window is built only for this menu item; PerformClick runs the same handler a
        ' user's click would.
        Dim Menue As ToolStripMenuItem = New frm_Main().NeueBriefeExportierenToolStripMenuItem
        Try
            ' Beantworte clicks the item and gives Ziel as the answer to the folder dialog that
            ' opens.
            Beantworte(AddressOf Menue.PerformClick, Ziel)
            Assert.Equal("neu", File.ReadAllText(Path.Combine(Ziel, "Export Neu.doc")))
            Assert.False(File.Exists(Path.Combine(Ziel, "Export Alt.doc")))

            ' The folder as the dialog gives it when the user picks Daten/Briefe.
            Dim Briefe As String = Path.Combine(Application.StartupPath, "Daten", "Briefe")
            ' Choosing the letters folder itself brings up a message instead of an export; the
            ' second text Beantworte returns is that message, and "OK" closes it.
            Dim Meldung As String = Beantworte(AddressOf Menue.PerformClick, Briefe, "OK")(1)
            Assert.Equal("In dieses Verzeichnis können Briefe nicht exportiert werden.", Meldung)
            ' The refused export leaves the source letter unchanged.
            Assert.Equal("neu", File.ReadAllText(Neu))
        Finally
            ' Cleanup runs even when an assertion fails, so the shared letters folder keeps no
            ' test files.
            File.Delete(Neu)
            File.Delete(Alt)
            Directory.Delete(Ziel, True)
        End Try
    End Sub

    <Fact>
    Public Sub LetterViewListsThePatientsLettersAndDeletesOne()
        Dim Main As New frm_Main()
        ' The new empty patient becomes the provider's ActiveEditPatient, whose letters the view
        ' is expected to list.
        DataProvider.PatientProvider.CreateNewEmptyPatient()
        Dim Pat As Patient = DataProvider.PatientProvider.ActiveEditPatient
        ' Each letter needs both its file in the letters folder and its name in Pat.Briefe,
        ' because the deletion below is checked in both places.
        For Each Brief As String In {"Ansicht 1.doc", "Ansicht 2.doc"}
            File.WriteAllText(DataProvider.BriefePath & "\" & Brief, Brief)
            Pat.Briefe.Add(Brief)
        Next
        Dim Gelistet As String() = Nothing
        Try
            ' The Sub runs against the open letter view; Gelistet captures the list before
            ' anything is deleted.
            Beantworte(AddressOf Main.BriefeBearbeitenToolStripMenuItem.PerformClick,
                Sub(Ansicht As frm_Briefe_Ansicht)
                    Gelistet = Ansicht.ListBoxBriefe.Items.Cast(Of Object).Select(Function(b) b.ToString).ToArray
                    ' Selecting index 0 makes "Ansicht 1.doc" the entry that ButtonDelete acts on.
                    Ansicht.ListBoxBriefe.SelectedIndex = 0
                    ' The delete asks for confirmation, which is answered with "Ja".
                    Beantworte(AddressOf Ansicht.CommandPanel1.ButtonDelete.PerformClick, "Ja")
                    Ansicht.OkAbortPanel1.ButtonOK.PerformClick()
                End Sub)

            Assert.Equal({"Ansicht 1.doc", "Ansicht 2.doc"}, Gelistet)
            Assert.False(File.Exists(DataProvider.BriefePath & "\Ansicht 1.doc"))
            ' Deleting removes the file and the name from Pat.Briefe, so only "Ansicht 2.doc"
            ' remains in both.
            Assert.Equal({"Ansicht 2.doc"}, Pat.Briefe)
        Finally
            ' Only the second file is left to remove, because the test already deleted the first.
            File.Delete(DataProvider.BriefePath & "\Ansicht 2.doc")
            DataProvider.PatientProvider.DeleteActivePatient()
        End Try
    End Sub

    <Fact>
    Public Sub NewRoundWithItsRoomsIsShownAndReadBack()
        ' The current collection is kept so that Finally can restore it and save again, which
        ' removes the new round from BaseData.xml.
        Dim Vorher As VisitenSammlung = DataProvider.Visiten
        Dim Main As New frm_Main()
        Try
            Beantworte(AddressOf Main.VisiteÄndernToolStripMenuItem.PerformClick,
                Sub(Dlg As frm_VisiteBearbeiten)
                    Dlg.CommandPanelVisiten.ButtonNew.PerformClick()
                    Dlg.TextBoxVisitenBezeichnung.Text = "Nachtvisite"
                    ' Each tuple is a room and its bed count; ButtonMoveLeft adds the room just
                    ' made to the round, so both end up in ZugeordneteZimmer, as checked below.
                    For Each Z In {(Nr:="N1", Betten:=3), (Nr:="N2", Betten:=1)}
                        Dlg.CommandPanelAlleZimmer.ButtonNew.PerformClick()
                        Dlg.TextBoxZimmerBezeichnung.Text = Z.Nr
                        Dlg.NumericUpDownAnzahlBetten.Value = Z.Betten
                        Dlg.ButtonMoveLeft.PerformClick()
                    Next
                    Dlg.OkAbortPanel1.ButtonOK.PerformClick()
                End Sub)

            ' The first two groups of the patient list are the new rooms in the order they were
            ' added; a group's count equals its beds, so N1 reads "N1: 3".
            Dim Zimmer As IEnumerable(Of String) = Main.PatientSelectionControl1.AllLabels.Take(2).Select(Function(G) G.Title & ": " & G.Count)
            Assert.Equal({"N1: 3", "N2: 1"}, Zimmer)
            DataProvider.SaveAll()
            ' The round is rebuilt from the saved file's Visiten node, so the check covers what
            ' was written to disk rather than only the state in memory.
            Dim Geladen As New VisitenSammlung(DataProvider.GetXML(DataProvider.DataPath & "\BaseData.xml").SelectSingleNode("Visiten"))
            Assert.Equal("Nachtvisite", Geladen.AktuelleVisite.Bezeichnung)
            Assert.Equal({"N1: 3", "N2: 1"}, Geladen.AktuelleVisite.ZugeordneteZimmer.Select(Function(Z) Z.ZimmerNummer & ": " & Z.AnzahlBetten))
        Finally
            DataProvider.Visiten = Vorher
            DataProvider.SaveAll()
        End Try
    End Sub

    <Fact>
    Public Sub NextLetterPrintsNewFindingKeywordAndNewSignature()
        Dim Main As New frm_Main()
        DataProvider.PatientProvider.CreateNewEmptyPatient()
        Dim Pat As Patient = DataProvider.PatientProvider.ActiveEditPatient
        Pat.Nachname = "Echo"
        Pat.Diagnosen(0).Text = "Endokarditis"
        ' The last finding row is the blank one a new patient has; its Kategorie "Echo" matches
        ' the keyword created below.
        Dim Befund As BefundTextEintrag = Pat.Befunde(Pat.Befunde.Count - 1)
        Befund.Kategorie = "Echo"
        Befund.Text = "Vegetation"
        Try
            Beantworte(AddressOf Main.BefundVorschlägeToolStripMenuItem.PerformClick,
                Sub(Dlg As frm_BefundStichwortEditor)
                    Dlg.CommandPanel1.ButtonNew.PerformClick()
                    ' The keyword's short form equals the finding's Kategorie, so the letter is
                    ' expected to print the long form in bold before the finding text.
                    Dlg.BefundStichwortEditor1.TextBoxKurzbezeichnung.Text = "Echo"
                    Dlg.BefundStichwortEditor1.TextBoxAusfuehrlich.Text = "Echokardiografie"
                    Dlg.OkAbortPanel1.ButtonOK.PerformClick()
                End Sub)
            ' Types into the blank last row, as the signature editor does.
            Beantworte(AddressOf Main.BriefUnterschriftToolStripMenuItem.PerformClick,
                Sub(Dlg As frm_Unterschriften_Bearbeiten)
                    ' The name goes into the last row of Unterschriften, as typing into the blank
                    ' row would put it.
                    Dlg.Unterschriften(Dlg.Unterschriften.Count - 1).Name = "Dr. Neu"
                    Dlg.OkAbortPanel1.ButtonOK.PerformClick()
                End Sub)

            BriefCreatorTests.Briefschreiben(Pat, False)

            ' Single fails the test unless Briefschreiben added exactly one letter name to
            ' Pat.Briefe.
            Dim Brief As String = File.ReadAllText(DataProvider.BriefePath & "\" & Pat.Briefe.Single)
            ' The letter is RTF: \b makes the long keyword form bold, and \intbl with \cell places
            ' the signature in a table cell.
            Assert.Contains("{\b Echokardiografie: }Vegetation\par", Brief)
            Assert.Contains("\pard\intbl Dr. Neu\cell", Brief)
        Finally
            For Each Brief As String In Pat.Briefe
                File.Delete(DataProvider.BriefePath & "\" & Brief)
            Next
            DataProvider.PatientProvider.DeleteActivePatient()
            ' The keyword and the signature are taken out of the shared lists so that later tests
            ' do not see them.
            DataProvider.Unterschriften.RemoveAll(Function(U) U.Name = "Dr. Neu")
            DataProvider.BefundStichworte.RemoveAll(Function(S) S.KurzWort = "Echo")
            ' An OK in the editor rebuilds the lists derived from the keywords.
            Beantworte(AddressOf DataProvider.BefundStichworte.Edit, Sub(Dlg As frm_BefundStichwortEditor) Dlg.OkAbortPanel1.ButtonOK.PerformClick())
        End Try
    End Sub

    <Fact>
    Public Sub NewDiagnosisKeywordIsSavedAndReadBack()
        Dim Main As New frm_Main()
        Try
            Beantworte(AddressOf Main.ToolStripButtonDiagnoseVorschlaege.PerformClick,
                Sub(Dlg As frm_DiagnoseStichwortEditor)
                    ' The last entry of Source is the blank row; ValidateText runs on it after its
                    ' text is set and before OK.
                    Dim Zeile As EinfachTextEintrag = Dlg.Source(Dlg.Source.Count - 1)
                    Zeile.Text = "Sepsis"
                    Zeile.ValidateText()
                    Dlg.OkAbortPanel1.ButtonOK.PerformClick()
                End Sub)
            DataProvider.SaveAll()

            ' The keyword list is rebuilt from the saved file, so "Sepsis" is checked as stored
            ' rather than only as held in memory.
            Dim Geladen As New DiagnoseStichwortListe(DataProvider.GetXML(DataProvider.DataPath & "\BaseData.xml").SelectSingleNode("DiagnoseStichworte"))
            Assert.Contains(Geladen, Function(S) S.Wort = "Sepsis")
        Finally
            ' The keyword is removed, and then OK in the editor followed by SaveAll writes the
            ' file without it.
            DataProvider.DiagnoseStichworte.RemoveAll(Function(S) S.Wort = "Sepsis")
            Beantworte(AddressOf DataProvider.DiagnoseStichworte.Edit, Sub(Dlg As frm_DiagnoseStichwortEditor) Dlg.OkAbortPanel1.ButtonOK.PerformClick())
            DataProvider.SaveAll()
        End Try
    End Sub

End Class
