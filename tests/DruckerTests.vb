''' <summary>
''' Runs the visit, patient list, task and X-ray prints without a printer and checks the text each
''' area puts on each page. The constructor swaps in a round with its own rooms, and Dispose puts
''' the original round back. Dispose also deletes every patient the helpers made and removes the
''' general tasks and tips a test added, since all of these live in shared DataProvider state.
''' Drucken wraps each print area in an Aufzeichner and calls the print document's protected
''' BeginPrint and PrintPage handlers by reflection, page by page. For each page it collects the
''' joined strings of every colour-string group that was printed.
''' </summary>
Public Class DruckerTests
    Implements IDisposable

    ''' <summary>
    ''' The round in place before the test is kept here, and Dispose restores it.
    ''' </summary>
    Private m_Visiten As VisitenSammlung = DataProvider.Visiten
    Private m_Labels As New List(Of PatientLabel)
    Private m_Eintraege As New List(Of TextEintrag)

    ''' <summary>
    ''' A round of its own with rooms t1 (two beds) and t2, so the template patient in room 1 is
    ''' outside it.
    ''' </summary>
    Public Sub New()
        Dim Visiten As New VisitenSammlung
        Visiten.AktuelleVisite.ZugeordneteZimmer.Add(New Zimmer("t1", 2))
        Visiten.AktuelleVisite.ZugeordneteZimmer.Add(New Zimmer("t2", 1))
        DataProvider.Visiten = Visiten
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        LoeschePatienten(m_Labels)
        For Each T As TextEintrag In m_Eintraege
            DataProvider.Aufgaben.Remove(T)
            DataProvider.Tipps.Remove(T)
        Next
        DataProvider.Visiten = m_Visiten
    End Sub

    <Fact>
    Public Sub VisitPrintsOneBlockPerPatientInRoomOrderOverPages()
        ' Data goes in while the patient is the active one: making the next one saves it.
        For Each P In {(Name:="Berg", Zimmer:="t2", Bett:=1), (Name:="Adler", Zimmer:="t1", Bett:=2), (Name:="Zorn", Zimmer:="t1", Bett:=1)}
            ' Patients are made in the order Berg t2, Adler t1 bed 2, Zorn t1 bed 1, yet the heads
            ' must come out Zorn, Adler, Berg, so the print orders by room and bed. Twenty
            ' diagnoses each push the print past one page.
            Dim Pat As Patient = NeuerPatient(P.Name, P.Zimmer, P.Bett)
            For i As Integer = 1 To 20
                Eintragen(Pat.Diagnosen, Pat.Nachname & "-Diagnose " & i)
            Next
        Next
        ' Zorn was made last, so it is still the active patient.
        Dim Zorn As Patient = DataProvider.PatientProvider.ActiveEditPatient
        Eintragen(Zorn.Aufgaben, "Zorn-Aufgabe")
        ' Sono is mandatory and shown for yesterday/today/tomorrow in the template keywords.
        Befund(Zorn, "Sono", Date.Today.AddDays(1), "")
        ' Creating this patient saves Zorn's data. Its room x9 is outside the round, so it must
        ' not get a head.
        NeuerPatient("Fremd", "x9", 1)

        Dim Seiten As List(Of List(Of String)) = Drucken(New VisiteDrucker)

        Assert.True(Seiten.Count > 1)
        Dim Texte As List(Of String) = Seiten.SelectMany(Function(s) s).ToList
        ' Each patient block starts with a head ending in " (0)", and only the three patients of
        ' the round may give one.
        Dim Koepfe As List(Of String) = Texte.FindAll(Function(t) t.EndsWith(" (0)"))
        Assert.Equal(New String() {"Zorn (0)", "Adler (0)", "Berg (0)"}, Koepfe)
        ' Everything printed before Adler's head is Zorn's block, even across a page break, joined
        ' with " | ".
        Dim Block As String = String.Join(" | ", Texte.GetRange(0, Texte.IndexOf("Adler (0)")))
        Assert.Contains("Diagnosen " & Chr(183) & " Zorn-Diagnose 1 " & Chr(183) & " Zorn-Diagnose 2 ", Block)
        Assert.Contains("Untersuchungen " & Chr(183) & " Sono", Block)
        Assert.Contains("Aufgaben " & Chr(183) & " Zorn-Aufgabe", Block)
        Assert.Contains("Ausstehend " & Chr(183) & " Sono", Block)
        ' The empty Sono finding dated tomorrow must appear under Ausstehend and as Morgen in the
        ' yesterday/today/tomorrow area.
        Assert.Contains("Gestern / Heute / Morgen " & Chr(183) & " Morgen: Sono", Block)
        Assert.DoesNotContain("Adler-", Block)
    End Sub

    <Fact>
    Public Sub PatientListPrintsTitleAndEveryLabel()
        ' The labels are those of a fresh main form. An extra group with an empty title and one
        ' empty-bed label checks that an untitled group prints no title.
        Dim Labels As PatientLabelGroupCollection = New frm_Main().PatientSelectionControl1.AllLabels
        Dim Andere As New PatientLabelGroup("")
        Andere.Add(New LeerBettLabel)
        Labels.Add(Andere)

        ' The expected page is the collection title, then one line per group: the group's title
        ' when it is not empty, followed by each label's display title, all joined by blanks.
        Dim Zeilen As New List(Of String) From {Labels.Title}
        For Each Gruppe As PatientLabelGroup In Labels
            Dim Texte As List(Of String) = Gruppe.Select(Function(l) l.DisplayTitle).ToList
            If Gruppe.Title <> "" Then Texte.Insert(0, Gruppe.Title)
            Zeilen.Add(String.Join(" ", Texte))
        Next

        Assert.Equal(Zeilen, Drucken(New PatientenListeDrucker(Labels)).Single)
        ' No patient is made in this test, so room t1, with two beds, shows two empty-bed labels.
        Assert.Equal("t1 Leeres Bett Leeres Bett", Zeilen(1))
    End Sub

    <Fact>
    Public Sub TaskPrintHoldsGeneralTasksPatientTasksAndTips()
        ' General tasks and tips are shared lists, so the new entries go into m_Eintraege for
        ' Dispose to remove.
        m_Eintraege.Add(Eintragen(DataProvider.Aufgaben, "Generelle Test-Aufgabe"))
        m_Eintraege.Add(Eintragen(DataProvider.Tipps, "Test-Tipp"))
        Eintragen(NeuerPatient("Adler", "t1", 1).Aufgaben, "Adler-Aufgabe")
        ' Berg has no task, so the task print must give Berg no block.
        NeuerPatient("Berg", "t1", 2)

        Dim Texte As List(Of String) = Drucken(New AufgabenTippsDrucker).Single

        Dim Adler As Integer = Texte.IndexOf("Adler (0)")
        Assert.Equal(0, Texte.IndexOf("Generelle Aufgaben"))
        Assert.Contains(Chr(183) & " Generelle Test-Aufgabe", Texte(1))
        Assert.Equal(Chr(183) & " Adler-Aufgabe", Texte(Adler + 1))
        ' Tips come last: their heading, then one line holding the entries.
        Assert.Equal("Tipps", Texte(Texte.Count - 2))
        Assert.Contains(Chr(183) & " Test-Tipp", Texte(Texte.Count - 1))
        Assert.DoesNotContain("Berg (0)", Texte)
    End Sub

    <Fact>
    Public Sub XRayListHoldsOnlyXRayFindings()
        Dim Adler As Patient = NeuerPatient("Adler", "t1", 1)
        ' Both "Rö Thorax" and "rö Abdomen" must be listed, so the match ignores case. The undated
        ' finding prints without a date, and Sono is left out.
        Befund(Adler, "Rö Thorax", New Date(2024, 3, 5), "Kein Infiltrat")
        Befund(Adler, "Sono", Date.Today, "Leber normal")
        Befund(Adler, "rö Abdomen", Nothing, "Spiegel")
        ' Berg has only a Sono finding, so Berg gets no head in the X-ray list.
        Befund(NeuerPatient("Berg", "t1", 2), "Sono", Date.Today, "Gallensteine")

        Dim Texte As List(Of String) = Drucken(New RoentgenDrucker).Single

        Dim Adlers As Integer = Texte.IndexOf("Zimmer t1 - Adler (0)")
        Assert.Equal(Chr(183) & " Rö Thorax 5.3.2024 Kein Infiltrat " & Chr(183) & " rö Abdomen Spiegel", Texte(Adlers + 1))
        Assert.DoesNotContain("Zimmer t1 - Berg (0)", Texte)
    End Sub

#Region "Helpers"
    Private Function NeuerPatient(ByVal Name As String, ByVal Zimmer As String, ByVal Bett As Integer) As Patient
        DataProvider.PatientProvider.CreateNewEmptyPatient()
        Dim Pat As Patient = DataProvider.PatientProvider.ActiveEditPatient
        Pat.Nachname = Name
        Pat.Label.Zimmernummer = Zimmer
        Pat.Label.Bettnummer = Bett
        m_Labels.Add(Pat.Label)
        Return Pat
    End Function

    ''' <summary>
    ''' Types the text into the list's blank last row, as the editor does.
    ''' </summary>
    Private Shared Function Eintragen(ByVal Liste As TextEintragsListe, ByVal Text As String) As TextEintrag
        ' The blank last entry is filled and validated, as the editor does when leaving the row.
        Dim T As TextEintrag = Liste(Liste.Count - 1)
        T.Text = Text
        T.ValidateText()
        Return T
    End Function

    Private Shared Sub Befund(ByVal Pat As Patient, ByVal Kategorie As String, ByVal Datum As Date, ByVal Text As String)
        ' The finding is written into the blank last row, and ValidateForNewItem then takes it in.
        Dim B As BefundTextEintrag = Pat.Befunde(Pat.Befunde.Count - 1)
        B.Kategorie = Kategorie
        B.Datum = Datum
        B.Text = Text
        Pat.Befunde.ValidateForNewItem()
    End Sub

    ''' <summary>
    ''' Draws the pages onto a bitmap through the document's BeginPrint and PrintPage (Mono's
    ''' PrintDocument.Print needs an installed printer) and returns, per page, the text of each
    ''' area printed on it.
    ''' </summary>
    Private Shared Function Drucken(ByVal D As Drucker) As List(Of List(Of String))
        Dim Seiten As New List(Of List(Of String))
        ' The page is 827 by 1169 with margins of 59, so Rand.Bottom is 59 + 1051 = 1110, the
        ' lowest point an area may reach.
        Dim Rand As New Rectangle(59, 59, 709, 1051)
        For i As Integer = 0 To D.Areas.Count - 1
            ' Each area is replaced in place by its recording wrapper, so the printer's own paging
            ' goes through it.
            D.Areas(i) = New Aufzeichner(D.Areas(i), Seiten, Rand.Bottom)
        Next
        Dim Flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        ' OnBeginPrint and OnPrintPage are protected, so they are reached by reflection.
        ' BeginPrint runs once before the first page so the printer can set up its paging.
        GetType(Printing.PrintDocument).GetMethod("OnBeginPrint", Flags).Invoke(D.Dokument, {New Printing.PrintEventArgs})
        Using Bmp As New Bitmap(827, 1169), g As Graphics = Graphics.FromImage(Bmp)
            Dim e As Printing.PrintPageEventArgs
            ' A new page list is opened before each PrintPage call, and printing continues while
            ' the handler sets HasMorePages.
            Do
                Seiten.Add(New List(Of String))
                e = New Printing.PrintPageEventArgs(g, Rand, New Rectangle(0, 0, 827, 1169), Nothing)
                GetType(Printing.PrintDocument).GetMethod("OnPrintPage", Flags).Invoke(D.Dokument, {e})
            Loop While e.HasMorePages
        End Using
        Return Seiten
    End Function

    ''' <summary>
    ''' Prints the area it stands for, checks that it ends within the margins and records its
    ''' strings, joined by blanks, on the current page.
    ''' </summary>
    Private Class Aufzeichner
        Inherits PrintArea

        Private m_Area As PrintArea
        Private m_Seiten As List(Of List(Of String))
        Private m_Unten As Single

        Public Sub New(ByVal Area As PrintArea, ByVal Seiten As List(Of List(Of String)), ByVal Unten As Single)
            m_Area = Area
            m_Seiten = Seiten
            m_Unten = Unten
        End Sub

        ''' <summary>
        ''' The height is passed through unchanged, so the printer's paging sees the wrapped area's
        ''' real size.
        ''' </summary>
        Public Overrides Function GetNeededHeight(ByVal g As Graphics, ByVal Width As Single) As Single
            Return m_Area.GetNeededHeight(g, Width)
        End Function

        Public Overrides Sub Print(ByVal g As Graphics, ByVal Left As Single, ByVal Top As Single, ByVal Width As Single)
            ' The area's bottom edge must not pass the bottom margin; otherwise paging placed it
            ' on a page too short for it.
            Assert.True(Top + GetNeededHeight(g, Width) <= m_Unten)
            m_Area.Print(g, Left, Top, Width)
            If TypeOf m_Area Is ColorStringGroup Then
                ' Only colour-string groups are recorded, and their strings are read from the
                ' private m_Strings field.
                Dim Strings As List(Of ColorString) = GetType(ColorStringGroup).GetField("m_Strings", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(m_Area)
                m_Seiten(m_Seiten.Count - 1).Add(String.Join(" ", Strings.Select(Function(s) s.Text)))
            End If
        End Sub
    End Class
#End Region

End Class
