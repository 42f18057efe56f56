''' <summary>
''' The Details pane of the shown main window. Patients made here are deleted again.
''' </summary>
Public Class PatientEditorTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit creates a new instance for each test, so every test gets its own main window, which
    ''' the constructor shows.
    ''' </summary>
    Private m_Main As New frm_Main
    ''' <summary>
    ''' Labels of every patient a test creates, which Dispose passes to LoeschePatienten.
    ''' </summary>
    Private m_Labels As New List(Of PatientLabel)
    ''' <summary>
    ''' The flags used to reach the private instance members OnClick, m_Group and m_Strings through
    ''' reflection.
    ''' </summary>
    Private Shared Flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance

    Public Sub New()
        ' Showing the window gives the controls a real layout and lets them take focus, which the
        ' bounds checks and Focus calls depend on.
        m_Main.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        LoeschePatienten(m_Labels)
        ' Closing would dispose the window, while its editor still follows the shared provider.
        m_Main.Hide()
    End Sub

    <Fact>
    Public Sub EachBoxOfTheDetailsPaneLiesWholeInACellOfItsOwn()
        Dim Editor As PatientEditor = m_Main.PatientEditor1
        For Each Tafel As TableLayoutPanel In {Editor.TableLayoutPanel1, Editor.TableLayoutPanel2, Editor.TableLayoutPanel3}
            Dim Boxen As List(Of GroupBox) = Tafel.Controls.OfType(Of GroupBox)().ToList
            For Each Box As GroupBox In Boxen
                ' A box must lie entirely inside its panel's client area and overlap no other box;
                ' the failure message names the box and its bounds.
                Assert.True(Tafel.ClientRectangle.Contains(Box.Bounds), Box.Text & " " & Box.Bounds.ToString)
                Assert.DoesNotContain(Boxen, Function(Andere) Andere IsNot Box AndAlso Andere.Bounds.IntersectsWith(Box.Bounds))
            Next
        Next
    End Sub

    <Fact>
    Public Sub TextEntriesShowInOrderMoveAndSurviveSaveAndReload()
        Dim Pat As Patient = NeuerPatient()
        Dim Editor As PatientEditor = m_Main.PatientEditor1
        ' The three text painters of the Details pane, each paired with the word its entries start
        ' with.
        Dim Teile = {(Painter:=Editor.TextEintragsListPainterDiagnosen, Name:="Diagnose"),
                     (Painter:=Editor.TextEintragsListPainterAufgaben, Name:="Aufgabe"),
                     (Painter:=Editor.TextEintragsListPainterFreitext, Name:="Notiz")}
        For Each Teil In Teile
            Dim Ed As EintragsEditor = Oeffnen(Teil.Painter)
            For Each Wort As String In {"A", "B", "C"}
                ' Typing always goes into the last row; focusing the next row validates the
                ' previous one, which leaves a new blank row at the end.
                Tippen(Zeilen(Of TextEintragEditorItem)(Ed).Last.TextBoxDetails, Teil.Name & " " & Wort)
            Next
            ' Focusing the blank last row once more validates the row holding "C", so that entry
            ' reaches the summary.
            Zeilen(Of TextEintragEditorItem)(Ed).Last.TextBoxDetails.Focus()
            Assert.Equal(Punkte(Teil.Name, "A", "B", "C"), Zusammenfassung(Teil.Painter))

            ' Rows A B C: moving row 2 up gives A C B, and then moving row 0 down gives C A B.
            Zeilen(Of TextEintragEditorItem)(Ed)(2).TextBoxDetails.Focus()
            Ed.UpDownPanel1.ButtonMoveUp.PerformClick()
            Zeilen(Of TextEintragEditorItem)(Ed)(0).TextBoxDetails.Focus()
            Ed.UpDownPanel1.ButtonMoveDown.PerformClick()
            Assert.Equal(Punkte(Teil.Name, "C", "A", "B"), Zusammenfassung(Teil.Painter))
            ' The editor rows follow the summary's order, and the blank row with empty text comes
            ' last.
            Assert.Equal({Teil.Name & " C", Teil.Name & " A", Teil.Name & " B", ""}, Zeilen(Of TextEintragEditorItem)(Ed).Select(Function(Z) Z.TextBoxDetails.Text))
        Next
        DataProvider.SaveAll()

        ' FrischGeladen reads from disk through a separate provider, so the order checked is the
        ' one that was saved, blank entry included.
        Dim Geladen As Patient = FrischGeladen(Pat)
        For Each Liste In {(Geladen.Diagnosen, "Diagnose"), (Geladen.Aufgaben, "Aufgabe"), (Geladen.FreiTexte, "Notiz")}
            Assert.Equal({Liste.Item2 & " C", Liste.Item2 & " A", Liste.Item2 & " B", ""}, Liste.Item1.Select(Function(T) T.Text))
        Next
    End Sub

    <Fact>
    Public Sub FindingsShowInOrderSortAndSurviveSaveAndReload()
        Dim Pat As Patient = NeuerPatient()
        Dim Painter As ColorStringPainter = m_Main.PatientEditor1.BefundTextEintragsListPainter1
        Dim Ed As EintragsEditor = Oeffnen(Painter)
        ' The date box receives "m" and "g", which the expected summary shows as tomorrow and
        ' yesterday in "d.M." form.
        For Each B In {(Kategorie:="Sono", Tag:="m", Text:="Kontrolle"), (Kategorie:="Sono", Tag:="g", Text:="Leber normal"), (Kategorie:="Rö Thorax", Tag:="g", Text:="Kein Infiltrat")}
            Dim Zeile As BefundEditorItem = Zeilen(Of BefundEditorItem)(Ed).Last
            Tippen(Zeile.TextBoxKategorie, B.Kategorie)
            Tippen(Zeile.TextBoxDatum, B.Tag)
            Tippen(Zeile.TextBoxDetails, B.Text)
        Next
        Zeilen(Of BefundEditorItem)(Ed).Last.TextBoxKategorie.Focus()
        Dim Gestern As String = Format(Date.Today.AddDays(-1), "d.M.")
        Dim Morgen As String = Format(Date.Today.AddDays(1), "d.M.")
        Dim Punkt As String = Chr(183)
        ' Each finding contributes three strings: the dot Chr(183), its category with date, and
        ' its text, all in the order typed.
        Assert.Equal({Punkt, "Sono " & Morgen, "Kontrolle", Punkt, "Sono " & Gestern, "Leber normal", Punkt, "Rö Thorax " & Gestern, "Kein Infiltrat"}, Zusammenfassung(Painter))

        Ed.UpDownPanel1.ButtonSort.PerformClick()
        ' After sorting, Rö Thorax comes before both Sono findings, and Sono of yesterday comes
        ' before Sono of tomorrow.
        Dim Sortiert As String() = {Punkt, "Rö Thorax " & Gestern, "Kein Infiltrat", Punkt, "Sono " & Gestern, "Leber normal", Punkt, "Sono " & Morgen, "Kontrolle"}
        Assert.Equal(Sortiert, Zusammenfassung(Painter))
        Assert.Equal({"Kein Infiltrat", "Leber normal", "Kontrolle", ""}, Zeilen(Of BefundEditorItem)(Ed).Select(Function(Z) Z.TextBoxDetails.Text))
        DataProvider.SaveAll()

        Assert.Equal(Sortiert, FrischGeladen(Pat).Befunde.GetColorStrings().Select(Function(S) S.Text))
    End Sub

    <Fact>
    Public Sub OverviewsListFindingsByDayAndThoseStillWithoutText()
        ' Two patients with the same findings; making the second saves the first.
        Dim Patienten As New List(Of Patient)
        For I As Integer = 1 To 2
            Dim Pat As Patient = NeuerPatient()
            Patienten.Add(Pat)
            ' Four findings each: yesterday, today, tomorrow, and one in two days with an empty
            ' text.
            For Each B In {(Kategorie:="Sono", Tage:=-1, Text:="Leber normal"), (Kategorie:="Sono", Tage:=0, Text:="Milz normal"), (Kategorie:="Sono", Tage:=1, Text:="Kontrolle"), (Kategorie:="Rö Thorax", Tage:=2, Text:="")}
                Dim Befund As BefundTextEintrag = Pat.Befunde(Pat.Befunde.Count - 1)
                Befund.Kategorie = B.Kategorie
                Befund.Datum = Date.Today.AddDays(B.Tage)
                Befund.Text = B.Text
                ' ValidateForNewItem runs after the last row is filled, so the next pass works on
                ' a fresh blank last row instead of overwriting this one.
                Pat.Befunde.ValidateForNewItem()
            Next
        Next
        ' Choosing the first patient saves the second and reads the first back.
        Waehlen(Patienten(0).Label)

        Dim Editor As PatientEditor = m_Main.PatientEditor1
        ' The day tree has one node per day holding its categories; the pending tree lists only
        ' the finding without text, dated "dd.MM".
        Assert.Equal({"Gestern: Sono", "Heute: Sono", "Morgen: Sono"}, Editor.GesternHeuteMorgenBefundControl1.Nodes.Cast(Of TreeNode).Select(Function(N) N.Text & ": " & String.Join(", ", N.Nodes.Cast(Of TreeNode).Select(Function(K) K.Text))))
        Assert.Equal({"Rö Thorax " & Format(Date.Today.AddDays(2), "dd.MM")}, Editor.AusstehendBefundControl1.Nodes.Cast(Of TreeNode).Select(Function(N) N.Text))
        ' The second patient's trees read the same, but lead to his own findings.
        Waehlen(Patienten(1).Label)
        ' The first finding under the first day node and the first pending node.
        For Each Knoten As PatientBefundTreeNode In {Editor.GesternHeuteMorgenBefundControl1.Nodes(0).Nodes(0), Editor.AusstehendBefundControl1.Nodes(0)}
            Assert.Same(Patienten(1).Label, Knoten.PatBef.Patient.Label)
        Next
    End Sub

#Region "Helpers"
    ''' <summary>
    ''' A new patient without room, which the main window lists and the editor shows at once.
    ''' </summary>
    Private Function NeuerPatient() As Patient
        DataProvider.PatientProvider.CreateNewEmptyPatient()
        Dim Pat As Patient = DataProvider.PatientProvider.ActiveEditPatient
        ' The label is recorded so that Dispose deletes the patient.
        m_Labels.Add(Pat.Label)
        Return Pat
    End Function

    ''' <summary>
    ''' Clicks the patient's row in the patient list.
    ''' </summary>
    Private Sub Waehlen(ByVal Lbl As PatientLabel)
        Dim Quelle As PatientSelectorSource = m_Main.PatientSelectionControl1.PatientSelector1.ItemSource
        ' One pixel below the item's Top falls inside its row; Single fails unless the label
        ' appears exactly once.
        Quelle.MouseDown(Quelle.Items.OfType(Of StationsPatientItem)().Single(Function(I) I.Label Is Lbl).Top + 1)
    End Sub

    Private Shared Function FrischGeladen(ByVal Pat As Patient) As Patient
        ' A separate provider over the patient folder sees only what was saved, independent of the
        ' shared provider's state in memory.
        Dim Patienten As New PatientProvider(Application.StartupPath & "\Daten\Patienten")
        Return Patienten.GetTempPatient(Patienten.Find(Function(L) L.ID = Pat.Label.ID))
    End Function

    ''' <summary>
    ''' Clicks a summary and returns the editor the Editor box then shows.
    ''' </summary>
    Private Function Oeffnen(ByVal Painter As ColorStringPainter) As EintragsEditor
        ' OnClick is protected on Control, so reflection invokes it to raise Click on the painter
        ' as a mouse click would.
        GetType(Control).GetMethod("OnClick", Flags).Invoke(Painter, {EventArgs.Empty})
        ' Exactly one editor in the Edit box is expected to be visible after the click.
        Return m_Main.PatientEditor1.GroupBoxEdit.Controls.OfType(Of EintragsEditor)().Single(Function(E) E.Visible)
    End Function

    ''' <summary>
    ''' The editor's rows from top to bottom, the blank row for a new entry last.
    ''' </summary>
    Private Shared Function Zeilen(Of T As Control)(ByVal Ed As EintragsEditor) As List(Of T)
        ' Ordering by Top gives the rows as they appear on screen, whatever order the Controls
        ' collection holds them in.
        Return Ed.BorderPanel1.PanelContents.Controls.OfType(Of T)().OrderBy(Function(Z) Z.Top).ToList
    End Function

    ''' <summary>
    ''' Goes into the box and types; going into the next box validates it.
    ''' </summary>
    Private Shared Sub Tippen(ByVal Box As TextBox, ByVal Text As String)
        ' Focus comes first, so that moving into another box later validates this one.
        Box.Focus()
        Box.Text = Text
    End Sub

    ''' <summary>
    ''' The strings a summary shows.
    ''' </summary>
    Private Shared Function Zusammenfassung(ByVal Painter As ColorStringPainter) As String()
        ' The painter's private group and its private string list hold the texts it shows, in
        ' order.
        Dim Gruppe As ColorStringGroup = GetType(ColorStringPainter).GetField("m_Group", Flags).GetValue(Painter)
        Dim Strings As List(Of ColorString) = GetType(ColorStringGroup).GetField("m_Strings", Flags).GetValue(Gruppe)
        Return Strings.Select(Function(S) S.Text).ToArray
    End Function

    Private Shared Function Punkte(ByVal Name As String, ByVal ParamArray Woerter As String()) As String()
        ' Punkte("Aufgabe", "A") gives Chr(183) & " Aufgabe A".
        Return Woerter.Select(Function(W) Chr(183) & " " & Name & " " & W).ToArray
    End Function
#End Region

End Class
