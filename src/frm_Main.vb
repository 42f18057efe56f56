' Sets up the main window: it hands the shared PatientProvider to the patient editor and enables
' the letter menu and patient export and import only while an active patient exists, re-checking
' whenever the provider raises one of its two patient events. The menu handlers open editors,
' print previews and letter dialogs over data held in DataProvider. Every close of the form saves
' all data through DataProvider.SaveAll. The longest handler copies letter files created or
' changed in the last seven days from DataProvider.BriefePath into a folder the user picks, and
' asks how to handle file name clashes.
Imports System.IO

Public Class frm_Main

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses on ActivePatientAdded and ActivePatientGeaendert
    ''' bind to whatever provider the constructor assigns here.
    ''' </summary>
    Private WithEvents m_Provider As PatientProvider

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        PatientSelectionControl1.Init()

        m_Provider = DataProvider.PatientProvider

        PatientEditor1.Provider = m_Provider

        ' The events only report later changes, so this first call makes the menu state match
        ' whichever patient is already active when the window opens.
        SetActive(m_Provider.ActiveEditPatient)

    End Sub

    Private Sub m_Provider_ActivePatientAdded() Handles m_Provider.ActivePatientAdded
        SetActive(m_Provider.ActiveEditPatient)
    End Sub

    Private Sub m_Provider_ActivePatientGeaendert() Handles m_Provider.ActivePatientGeaendert
        SetActive(m_Provider.ActiveEditPatient)
    End Sub

    ''' <summary>
    ''' A Nothing patient disables the letter drop-down and both export and import items. Any
    ''' patient enables all three, so the letter handlers below normally run only with an active
    ''' patient.
    ''' </summary>
    Private Sub SetActive(ByVal Pat As Patient)
        If Pat Is Nothing Then
            ToolStripDropDownButtonBriefe.Enabled = False

            PatientExportierenToolStripMenuItem.Enabled = False
            PatientImportierenToolStripMenuItem.Enabled = False

        Else
            ToolStripDropDownButtonBriefe.Enabled = True

            PatientExportierenToolStripMenuItem.Enabled = True
            PatientImportierenToolStripMenuItem.Enabled = True
        End If
    End Sub

    Private Sub frm_Main_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Beenden calls Close, which also raises this event, so the menu exit and the window's
        ' close button both save.
        DataProvider.SaveAll()
    End Sub

    Private Sub ToolStripButtonDiagnoseVorschlaege_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonDiagnoseVorschlaege.Click
        DataProvider.DiagnoseStichworte.Edit()
    End Sub

    Private Sub VisiteÄndernToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VisiteÄndernToolStripMenuItem.Click
        ' The dialog works on a new VisitenSammlung built from the current visits. Only when the
        ' dialog returns OK is it stored back and the selection control reset.
        Dim neu As New VisitenSammlung(DataProvider.Visiten)

        Dim f As New frm_VisiteBearbeiten(neu)

        If f.ShowDialog = Windows.Forms.DialogResult.OK Then
            DataProvider.Visiten = neu
            PatientSelectionControl1.Reset()
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here
        ' explicitly.
        f.Dispose()
    End Sub

    Private Sub BefundVorschlägeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BefundVorschlägeToolStripMenuItem.Click
        DataProvider.BefundStichworte.Edit()
    End Sub

    Private Sub BriefUnterschriftToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BriefUnterschriftToolStripMenuItem.Click
        DataProvider.EditUnterschriften()
    End Sub

    Private Sub PatientExportierenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PatientExportierenToolStripMenuItem.Click
        DataProvider.PatientProvider.ExportPatient()
    End Sub

    Private Sub PatientImportierenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PatientImportierenToolStripMenuItem.Click
        DataProvider.PatientProvider.ImportPatient()
    End Sub

    Private Sub VisiteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VisiteToolStripMenuItem.Click
        Dim d As New VisiteDrucker
        d.Seitenansicht_Zeigen()
    End Sub

    Private Sub PatientenlisteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PatientenlisteToolStripMenuItem.Click
        ' The list printer receives the labels currently held by the selection control, so it
        ' prints what that control lists.
        Dim d As New PatientenListeDrucker(PatientSelectionControl1.AllLabels)
        d.Seitenansicht_Zeigen()
    End Sub

    Private Sub AufgabenTippsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AufgabenTippsToolStripMenuItem.Click
        Dim d As New AufgabenTippsDrucker()
        d.Seitenansicht_Zeigen()
    End Sub

    Private Sub RöntgenListeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RöntgenListeToolStripMenuItem.Click
        Dim d As New RoentgenDrucker
        d.Seitenansicht_Zeigen()
    End Sub

    Private Sub DruckerEinrichtenToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DruckerEinrichtenToolStripMenuItem1.Click
        ' The dialog writes the choice into the shared settings that the previews print with.
        Dim Dlg As New PrintDialog
        Dlg.PrinterSettings = Drucker.Druckereinstellungen
        Dlg.ShowDialog()
    End Sub

    Private Sub NeuerKurzbriefToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeuerKurzbriefToolStripMenuItem.Click
        If Not DataProvider.PatientProvider.ActiveEditPatient Is Nothing Then
            ' The created object is not used after construction. The second argument is True here
            ' and False for the full letter below, and nothing happens without an active patient.
            Dim b As New BriefCreator(DataProvider.PatientProvider.ActiveEditPatient, True)
        End If
    End Sub

    Private Sub NeuerBriefToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeuerBriefToolStripMenuItem.Click
        If Not DataProvider.PatientProvider.ActiveEditPatient Is Nothing Then
            Dim b As New BriefCreator(DataProvider.PatientProvider.ActiveEditPatient, False)
        End If
    End Sub

    Private Sub BriefeBearbeitenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BriefeBearbeitenToolStripMenuItem.Click
        If Not DataProvider.PatientProvider.ActiveEditPatient Is Nothing Then
            Dim f As New frm_Briefe_Ansicht(DataProvider.PatientProvider.ActiveEditPatient)
            f.ShowDialog()
        End If
    End Sub

    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub NeueBriefeExportierenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeueBriefeExportierenToolStripMenuItem.Click
        Dim neueBriefe As New List(Of String)

        ' Date.Today has no time part and the test below is strictly greater. On day 10 this means
        ' anything created or written after midnight at the start of day 3 counts as new.
        Dim datum As Date = Date.Today.AddDays(-7)

        ' Only files directly in the letters folder are considered, because GetFiles without
        ' options does not search subfolders.
        For Each BriefDatei As String In Directory.GetFiles(DataProvider.BriefePath)
            Dim fi As New IO.FileInfo(BriefDatei)
            If fi.CreationTime > datum OrElse fi.LastWriteTime > datum Then
                neueBriefe.Add(BriefDatei)
            End If
        Next

        If neueBriefe.Count = 0 Then
            MessageBox.Show("Keine neuen Briefe vorhanden.", "Visite", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        Dim Fol As New FolderBrowserDialog

        Fol.Description = "Bitte hier den Ordner auswählen, in den die Briefe kopiert werden sollen."

        If Fol.ShowDialog = DialogResult.OK Then

            ' Slashes are unified on both sides before the prefix test, so a target that is the
            ' letters folder or lies below it is refused.
            If Fol.SelectedPath.Replace("\", "/").StartsWith(DataProvider.BriefePath.Replace("\", "/")) Then
                MessageBox.Show("In dieses Verzeichnis können Briefe nicht exportiert werden.", "Visite", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If

            Dim vorhanden As Boolean = False

            ' The search stops at the first clash, since it only decides whether the question
            ' below is asked.
            For Each BriefDatei In neueBriefe
                Dim DateiName As String = Path.GetFileName(BriefDatei)

                If File.Exists(Fol.SelectedPath & "\" & DateiName) Then
                    vorhanden = True
                    Exit For
                End If
            Next

            ' Yes is the default, so with no clash the files are copied straight away through the
            ' overwrite branch.
            Dim res As DialogResult = DialogResult.Yes
            If vorhanden Then
                res = MessageBox.Show("In diesem Verzeichnis sind einzelne Briefe mit gleichem Dateinamen schon enthalten." & vbCrLf & _
                    "Sollen sie überschrieben werden?" & vbCrLf & vbCrLf & _
                    "Mit ""Nein"" erhalten wenn notwendig neue Briefe einen neuen Dateinamen.", "Visite", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            End If

            Select Case res
                Case DialogResult.Cancel
                    Return
                Case DialogResult.Yes
                    For Each BriefDatei In neueBriefe
                        ' Each file is copied in its own Try, so a failed copy is reported and
                        ' the rest still get copied.
                        Try
                            Dim DateiName As String = Path.GetFileName(BriefDatei)
                            File.Copy(BriefDatei, Fol.SelectedPath & "\" & DateiName, True)
                        Catch ex As Exception
                            MessageBox.Show("Brief konnte nicht kopiert werden." & vbNewLine & ex.Message, "Visite", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End Try
                    Next
                Case DialogResult.No
                    For Each BriefDatei In neueBriefe
                        Dim DateiName As String = Path.GetFileName(BriefDatei)

                        ' GetFreeFilePath supplies the destination path for each file, and the
                        ' copy below passes False, so it does not overwrite an existing file.
                        Dim Dest As String = DataProvider.GetFreeFilePath(Fol.SelectedPath & "\" & DateiName)

                        File.Copy(BriefDatei, Dest, False)
                    Next
            End Select

            Try
                ' Opens the chosen folder in the shell. Any failure to open it is ignored, since
                ' the copying has already finished.
                Process.Start(Fol.SelectedPath)
            Catch ex As Exception

            End Try
        End If
    End Sub
End Class
