''' <summary>
''' Lists a patient's letters, previews each one in an embedded browser from a copy, and lets the
''' user open or delete the original. The patient constructor builds items from m_Pat.Briefe.
''' Selection drives the preview and the enabled state of Edit and Delete. Delete removes the
''' original file, then the list item and the matching Briefe entry.
''' </summary>
Public Class frm_Briefe_Ansicht
    Private m_Pat As Patient

    Public Sub New()
        InitializeComponent()

        AcceptButton = OkAbortPanel1.ButtonOK
        CancelButton = OkAbortPanel1.ButtonAbbrechen

        OkAbortPanel1.ButtonAbbrechen.Visible = False
    End Sub

    Public Sub New(ByVal Pat As Patient)
        InitializeComponent()

        AcceptButton = OkAbortPanel1.ButtonOK
        CancelButton = OkAbortPanel1.ButtonAbbrechen

        OkAbortPanel1.ButtonAbbrechen.Visible = False

        ' The New button is hidden, and Edit and Delete move 24 pixels right.
        CommandPanel1.ButtonNew.Visible = False

        CommandPanel1.ButtonEdit.Left += 24
        CommandPanel1.ButtonDelete.Left += 24

        m_Pat = Pat

        Dim Brief As String
        For Each Brief In m_Pat.Briefe
            Dim lbi As New BriefListBoxItem(Brief)
            ' Letters whose copy failed are not listed, but they stay in m_Pat.Briefe.
            If lbi.ErfolgreichKopiert Then
                Me.ListBoxBriefe.Items.Add(lbi)
            End If
        Next
    End Sub

    Private Sub ListBoxBriefe_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBoxBriefe.SelectedIndexChanged
        ' The index is -1 when nothing is selected, for example after Delete removes the selected
        ' item; disabling the buttons keeps Edit and Delete from acting on Nothing.
        If (ListBoxBriefe.SelectedIndex = -1) Then
            'Alles-Loeschen
            WebBrowser1.Navigate("about:blank")

            CommandPanel1.ButtonEdit.Enabled = False
            CommandPanel1.ButtonDelete.Enabled = False
        Else
            Dim lbi As BriefListBoxItem = ListBoxBriefe.SelectedItem
            ' The preview shows the copy, not the original file.
            WebBrowser1.Navigate(lbi.CopyPath)

            CommandPanel1.ButtonEdit.Enabled = True
            CommandPanel1.ButtonDelete.Enabled = True
        End If
    End Sub

    Private Sub frm_Briefe_Ansicht_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The browser is disposed before the temporary letters are removed, since it may still be
        ' showing one.
        WebBrowser1.Dispose()

        DataProvider.RemoveTempBriefe()
    End Sub

    Private Sub CommandPanel1_Delete() Handles CommandPanel1.Delete
        If MessageBox.Show("Dieses Dokument wirklich löschen?", "Visite", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then _
                        Exit Sub

        Dim lbi As BriefListBoxItem = ListBoxBriefe.SelectedItem

        Try
            ' If deleting the original throws, the entry stays listed and in m_Pat.Briefe, and the
            ' user is told why.
            System.IO.File.Delete(lbi.OriginalPfad)

            ListBoxBriefe.Items.Remove(lbi)
            ' This removes by DisplayName, so it must equal the string the item was built from.
            m_Pat.Briefe.Remove(lbi.DisplayName)
        Catch ex As Exception
            MessageBox.Show("Brief konnte nicht gelöscht werden." & vbNewLine & ex.Message, "Visite", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub CommandPanel1_Edit() Handles CommandPanel1.Edit
        Dim lbi As BriefListBoxItem = ListBoxBriefe.SelectedItem

        Try
            ' Opens the original with the program the system associates with it.
            System.Diagnostics.Process.Start(lbi.OriginalPfad)
        Catch ex As Exception
            MessageBox.Show("Brief konnte nicht geöffnet werden." & vbNewLine & ex.Message, "Visite", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

End Class
