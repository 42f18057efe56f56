Imports System.IO

Public Class BriefCreatorTests

    <Fact>
    Public Sub LettersHoldThePatientsDataAndGetNumberedFileNames()
        ' The first doctor is expected as the addressee, with the street on its own line. The
        ' second is expected under "Nachrichtlich", written on one line.
        Dim Pat As Patient = NeuerPatient("Brief", "Berta")
        Pat.Aerzte.Add(NeuerArzt("Ernst", "Erster", Geschlechter.maennlich, "Amtsweg 3", "11111", "Aort"))
        Pat.Aerzte.Add(NeuerArzt("Zora", "Zweiter", Geschlechter.weiblich, "Bweg 4", "22222", "Bort"))
        ' Each diagnosis is inserted in front of the list's last entry, so the trailing blank
        ' entry stays last.
        For Each Text As String In {"Diagnose Eins", "Diagnose Zwei"}
            Dim Diagnose As New TextEintrag(Pat.Diagnosen)
            Diagnose.Text = Text
            Pat.Diagnosen.Insert(Pat.Diagnosen.Count - 1, Diagnose)
        Next
        ' The category holds the keyword's short word, but the letter is expected to print the
        ' full word in bold, followed by the date.
        Dim Stichwort As BefundStichwort = DataProvider.BefundStichworte(0)
        Dim Befund As New BefundTextEintrag(Pat.Befunde)
        Befund.Kategorie = Stichwort.KurzWort
        Befund.Datum = Date.Today
        Befund.Text = "Leber normal"
        Pat.Befunde.Add(Befund)
        ' A second signer, so that the short letter shows whether it takes the first one only.
        Dim Zweite As New Unterschrift(DataProvider.Unterschriften)
        Zweite.Name = "Dr. Udo Zwei"
        Zweite.Dienstgrad = "Arzt"
        DataProvider.Unterschriften.Insert(1, Zweite)
        Dim Erste As Unterschrift = DataProvider.Unterschriften(0)
        ' Unterschriften is shared DataProvider state, so Finally removes the added signer even if
        ' writing a letter throws.
        Try
            Briefschreiben(Pat, False)
            Briefschreiben(Pat, True)
        Finally
            DataProvider.Unterschriften.Remove(Zweite)
        End Try

        ' The second letter for the same patient gets a 1 appended to its file name instead of
        ' replacing the first.
        Assert.Equal({"Brief Berta.doc", "Brief Berta1.doc"}, Pat.Briefe)
        Dim Brief As String = File.ReadAllText(DataProvider.BriefePath & "\Brief Berta.doc")
        Assert.StartsWith("{\rtf1", Brief)
        Assert.Contains("\pard Herrn E. Erster\par" & vbCrLf & "\pard Amtsweg 3\par", Brief)
        Assert.Contains("\pard Nachrichtlich:\par" & vbCrLf & "\pard Frau Z. Zweiter, Bweg 4, 22222 Bort\par", Brief)
        ' Exactly the two diagnoses get bullets.
        Dim Aufzaehlung As String() = Brief.Split(vbLf).Where(Function(Zeile) Zeile.Contains("\pnlvlblt")).ToArray
        Assert.Equal(2, Aufzaehlung.Length)
        Assert.EndsWith("}Diagnose Eins\par" & vbCr, Aufzaehlung(0))
        Assert.EndsWith("}Diagnose Zwei\par" & vbCr, Aufzaehlung(1))
        Assert.Contains("{\b " & Stichwort.Wort & " am " & Date.Today.ToShortDateString & ": }Leber normal\par", Brief)
        ' The drug from Briefschreiben must appear as one table row: drug, dose and hint. The dose
        ' reads 1 - 0 - 1 because only Frueh and Abend were set.
        Assert.Contains(Zelle("Ramipril") & Zelle("1 - 0 - 1") & Zelle("nach dem Essen") & "\row", Brief)
        ' The long letter puts both signers side by side in one table row.
        Assert.Contains(Zelle(Erste.Name) & Zelle("Dr. Udo Zwei") & "\row", Brief)
        Assert.DoesNotContain("Kurzbrief", Brief)

        Dim Kurzbrief As String = File.ReadAllText(DataProvider.BriefePath & "\Brief Berta1.doc")
        ' The short letter has a bold "Kurzbrief" heading and a single paragraph with the first
        ' signer only.
        Assert.Contains("\pard {\b Kurzbrief}\par", Kurzbrief)
        Assert.Contains("\pard " & Erste.Name & "\par", Kurzbrief)
        Assert.DoesNotContain("Dr. Udo Zwei", Kurzbrief)
    End Sub

    <Fact>
    Public Sub PatientWithoutDiagnosesGetsMessageAndNoLetter()
        Dim Pat As Patient = NeuerPatient("Leer", "Lotte")
        ' Only a message box is expected, answered with OK. Single fails if any other dialog, such
        ' as the discharge form, appears.
        Dim Meldung As String = Beantworte(Sub()
                                               Dim Brief As New BriefCreator(Pat, False)
                                           End Sub, "OK").Single

        Assert.Equal("Keine Diagnosen angegeben.", Meldung)
        Assert.Empty(Pat.Briefe)
        Assert.False(File.Exists(DataProvider.BriefePath & "\Leer Lotte.doc"))
    End Sub

    ''' <summary>
    ''' Writes a letter as frm_Main does; the discharge dialog gets today's date ("h"), one drug
    ''' and OK.
    ''' </summary>
    Friend Shared Sub Briefschreiben(ByVal Pat As Patient, ByVal IstKurzBrief As Boolean)
        ' Constructing a BriefCreator writes the letter, and the discharge medication form is the
        ' only dialog that gets answered.
        Beantworte(Sub()
                       Dim Brief As New BriefCreator(Pat, IstKurzBrief)
                   End Sub,
                   Sub(Dialog As frm_EntlassungsMedikation)
                       Dialog.ValidatedDateTextBoxEntlassung.Text = "h"
                       ' Medi(0) is the first drug row of the discharge form.
                       Dialog.Medi(0).Medikament = "Ramipril"
                       Dialog.Medi(0).Frueh = "1"
                       Dialog.Medi(0).Abend = "1"
                       Dialog.Medi(0).Hinweise = "nach dem Essen"
                       Dialog.OkAbortPanel1.ButtonOK.PerformClick()
                   End Sub)
    End Sub

    ''' <summary>
    ''' Builds the expected RTF for one table cell: the in-table paragraph, the text, then the cell
    ''' mark.
    ''' </summary>
    Private Shared Function Zelle(ByVal Text As String) As String
        Return "\pard\intbl " & Text & "\cell"
    End Function

    ''' <summary>
    ''' CreateNewEmptyPatient makes the new patient the active edit patient, which is then named and
    ''' returned.
    ''' </summary>
    Private Shared Function NeuerPatient(ByVal Nachname As String, ByVal Vorname As String) As Patient
        DataProvider.PatientProvider.CreateNewEmptyPatient()
        Dim Pat As Patient = DataProvider.PatientProvider.ActiveEditPatient
        Pat.Nachname = Nachname
        Pat.Vorname = Vorname
        Return Pat
    End Function

    Private Shared Function NeuerArzt(ByVal Vorname As String, ByVal Nachname As String, ByVal Geschlecht As Geschlechter,
                                      ByVal Strasse As String, ByVal PLZ As String, ByVal Ort As String) As ArztLabel
        Dim Adresse As New ArztXMLPart
        Adresse.Vorname = Vorname
        Adresse.Nachname = Nachname
        Adresse.Geschlecht = Geschlecht
        Adresse.Strasse = Strasse
        Adresse.PLZ = PLZ
        Adresse.Ort = Ort
        ' Adding from the XML part makes the new doctor the active one, whose label the patient's
        ' doctor list takes.
        DataProvider.ArztProvider.AddNew_From_XMLPart(Adresse)
        Return DataProvider.ArztProvider.ActiveEditArzt.Label
    End Function

End Class
