Public Class PatientSelectionTests
    Implements IDisposable

    Private m_Such As New SuchEinstellungen(DataProvider.SuchEinstellungen)
    Private m_Folge As New List(Of PatientLabel)(DataProvider.PatientProvider)
    Private m_Labels As New List(Of PatientLabel)
    Private m_Main As frm_Main
    Private m_Liste As PatientSelectionControl

    ''' <summary>
    ''' Adler and Berg lie in room 2, beds 1 and 2; Cohn left 3 days ago, Dorn 30 days ago. The
    ''' main window opens after them, as at a start.
    ''' </summary>
    Public Sub New()
        For Each P In {(Name:="Adler", Bett:=1, Tage:=0), (Name:="Berg", Bett:=2, Tage:=0), (Name:="Cohn", Bett:=0, Tage:=3), (Name:="Dorn", Bett:=0, Tage:=30)}
            DataProvider.PatientProvider.CreateNewEmptyPatient()
            Dim Pat As Patient = DataProvider.PatientProvider.ActiveEditPatient
            Pat.Nachname = P.Name
            Pat.Label.Zimmernummer = "2"
            Pat.Label.Bettnummer = P.Bett
            If P.Tage > 0 Then Pat.Entlassungsdatum = Date.Today.AddDays(-P.Tage)
            m_Labels.Add(Pat.Label)
        Next
        m_Main = New frm_Main()
        m_Main.Show()
        m_Liste = m_Main.PatientSelectionControl1
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The window stays hooked to the provider, so it is hidden, not closed (disposed), and goes
        ' back to the room view: a Spezial list would drop, and so deselect, the patient that a
        ' later test makes active.
        m_Liste.ToolStripButtonStation.PerformClick()
        m_Main.Hide()
        ' The views other than the rooms sort the provider: its order comes back before the
        ' deletions save it.
        DataProvider.PatientProvider.Clear()
        DataProvider.PatientProvider.AddRange(m_Folge.Concat(m_Labels))
        LoeschePatienten(m_Labels)
        DataProvider.SuchEinstellungen.ReadValues(m_Such)
    End Sub

    <Fact>
    Public Sub EachViewListsItsPatients()
        Assert.Equal({"Adler (0)", "Berg (0)"}, Zeige(m_Liste.ToolStripButtonABisZ))
        Assert.Equal({"Cohn", "Dorn"}, Zeige(m_Liste.ToolStripButtonEntlassen))
        Assert.Equal({"Adler (0)", "Berg (0)", "Cohn", "Dorn"}, Zeige(m_Liste.ToolStripButtonAlle))
        Assert.Equal({"2 Adler (0)", "2 Berg (0)"}, Zeige(m_Liste.ToolStripButtonStation))
    End Sub

    <Fact>
    Public Sub AdmittedPatientMovesBetweenRoomsAndLeavesThemOnDischarge()
        m_Liste.PatientSelector1.ItemSource.SelectedItem = m_Liste.PatientSelector1.ItemSource.Items.OfType(Of StationsBettItem).Single(Function(B) B.Zimmer.Text = "1" AndAlso B.BettNr = 2)
        Beantworte(AddressOf m_Liste.CommandPanel1.ButtonNew.PerformClick,
                   Sub(Dialog As frm_Stammdaten_Bearbeiten)
                       Dialog.Stammdaten_Editor1.NachnameTextBox.Text = "Ernst"
                       Dialog.OkAbortPanel1.ButtonOK.PerformClick()
                   End Sub)
        Dim Ernst As PatientLabel = DataProvider.PatientProvider.ActiveEditPatient.Label
        m_Labels.Add(Ernst)
        Assert.Equal({"1 Ernst (0)", "2 Adler (0)", "2 Berg (0)"}, Zeige(Nothing))

        m_Liste.CommandPanel1.ButtonMoveDown.PerformClick()
        Assert.Equal("2/1", Ernst.Zimmernummer & "/" & Ernst.Bettnummer)
        m_Liste.CommandPanel1.ButtonMoveUp.PerformClick()
        Assert.Equal("1/2", Ernst.Zimmernummer & "/" & Ernst.Bettnummer)

        ' The discharge dialog comes with today's date.
        Beantworte(AddressOf m_Liste.CommandPanel1.ButtonDelete.PerformClick, Sub(Dialog As frm_Stammdaten_Bearbeiten) Dialog.OkAbortPanel1.ButtonOK.PerformClick())
        Assert.Equal({"Cohn", "Dorn", "Ernst"}, Zeige(Nothing))
        Assert.Equal({"2 Adler (0)", "2 Berg (0)"}, Zeige(m_Liste.ToolStripButtonStation))
    End Sub

    <Fact>
    Public Sub SpecialSearchAppliesEachNewSetting()
        Beantworte(AddressOf m_Liste.ToolStripButtonSpezial.PerformClick,
                   Sub(Dialog As frm_SpezialSuche)
                       Dialog.RadioButtonZB_Vierzehn.Checked = True
                       Dialog.OkAbortPanel1.ButtonOK.PerformClick()
                   End Sub)
        Assert.Equal({"Cohn"}, Zeige(Nothing))

        Beantworte(AddressOf m_Liste.ToolStripButtonSpezial.PerformClick,
                   Sub(Dialog As frm_SpezialSuche)
                       Dialog.RadioButtonZB_Entlassen.Checked = True
                       Dialog.OkAbortPanel1.ButtonOK.PerformClick()
                   End Sub)
        Assert.Equal({"Cohn", "Dorn"}, Zeige(Nothing))
    End Sub

    <Fact>
    Public Sub EditedNameTakesItsPlaceInTheList()
        ' A new surname moves the patient in the sorted list; his 40th birthday is tomorrow.
        Zeige(m_Liste.ToolStripButtonABisZ)
        m_Liste.PatientSelector1.ItemSource.SelectedItem = m_Liste.PatientSelector1.ItemSource.Items.OfType(Of SortedPatientSelectorItem).Single(Function(I) I.Label Is m_Labels(0))
        Beantworte(AddressOf m_Liste.CommandPanel1.ButtonEdit.PerformClick,
                   Sub(Dialog As frm_Stammdaten_Bearbeiten)
                       Dialog.Stammdaten_Editor1.NachnameTextBox.Text = "Zorn"
                       Dialog.Stammdaten_Editor1.ValidatedDateTextBoxGeburtsdatum.Text = Format(Date.Today.AddYears(-40).AddDays(1), "dd.MM.yyyy")
                       Dialog.OkAbortPanel1.ButtonOK.PerformClick()
                   End Sub)

        Assert.Equal({"Berg (0)", "Zorn 39J. (0)"}, Zeige(Nothing))
    End Sub

    <Fact>
    Public Sub RoomNamedInCapitalsListsItsPatient()
        ' Room A joins the round, and Adler is in it; the window then rebuilds the room view.
        Dim Zimmer As New Zimmer("A", 1)
        DataProvider.Visiten.AktuelleVisite.ZugeordneteZimmer.Add(Zimmer)
        m_Labels(0).Zimmernummer = "A"
        Try
            m_Liste.Reset()
            Assert.Equal({"2 Berg (0)", "A Adler (0)"}, Zeige(Nothing))
        Finally
            DataProvider.Visiten.AktuelleVisite.ZugeordneteZimmer.Remove(Zimmer)
        End Try
    End Sub

    <Fact>
    Public Sub ChosenLastPatientLiesWhollyInViewOfAListJustTooShort()
        Zeige(m_Liste.ToolStripButtonABisZ)
        Dim Quelle As PatientSelectorSource = m_Liste.PatientSelector1.ItemSource
        Quelle.SelectedItem = Quelle.Items.Last(Function(I) I.CanSelect)
        Hoehe(Quelle.FullHeight)

        Dim Letzter As PatientSelectorItem = m_Liste.PatientSelector1.ItemSource.SelectedItem
        Assert.Equal(Letzter.Top + Letzter.Height, Balken.Value + m_Liste.PatientSelector1.Height - 2)
    End Sub

    <Fact>
    Public Sub ListThatFitsAfterAMoveShowsFromTheTop()
        ' Frei is the only patient without a room; scrolled down to him, the list is a little too
        ' short. Moved up into room 2, he leaves no "Ohne Bett" room, and the list fits.
        DataProvider.PatientProvider.RemoveAll(Function(L) L.Zimmernummer = "" AndAlso Not m_Labels.Contains(L))
        DataProvider.PatientProvider.CreateNewEmptyPatient()
        Dim Frei As PatientLabel = DataProvider.PatientProvider.ActiveEditPatient.Label
        m_Labels.Add(Frei)
        Zeige(m_Liste.ToolStripButtonStation)
        Dim Quelle As PatientSelectorSource = m_Liste.PatientSelector1.ItemSource
        Quelle.SelectedItem = Quelle.Items.OfType(Of StationsPatientItem).Single(Function(I) I.Label Is Frei)
        Hoehe(Quelle.FullHeight - 5)
        Assert.True(Balken.Value > 0)

        m_Liste.CommandPanel1.ButtonMoveUp.PerformClick()
        Assert.Equal("2", Frei.Zimmernummer)
        Assert.False(Balken.Visible)
        Assert.Equal(0, Balken.Value)
    End Sub

    ''' <summary>
    ''' Gives the list the height H, as a smaller window would.
    ''' </summary>
    Private Sub Hoehe(ByVal H As Integer)
        m_Liste.PatientSelector1.Dock = DockStyle.None
        m_Liste.PatientSelector1.Height = H
    End Sub

    Private ReadOnly Property Balken() As VScrollBar
        Get
            Return GetType(PatientSelector).GetProperty("m_VBar", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(m_Liste.PatientSelector1)
        End Get
    End Property

    ''' <summary>
    ''' Clicks the view's button, if any, and returns what the list shows of this class's
    ''' patients, each after its room in the room view.
    ''' </summary>
    Private Function Zeige(ByVal Knopf As ToolStripButton) As String()
        If Knopf IsNot Nothing Then Knopf.PerformClick()
        Return m_Liste.AllLabels.SelectMany(Function(G) G.Where(Function(E) m_Labels.Contains(TryCast(E, PatientLabel))).Select(Function(E) (G.Title & " " & E.DisplayTitle).Trim)).ToArray
    End Function

End Class
