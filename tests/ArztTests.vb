Imports System.IO

Public Class ArztTests

    <Fact>
    Public Sub NewDoctorIsFoundEditedAndDeletedWithHisFile()
        Dim Auswahl As New frm_Aerzte_Auswaehlen
        Dim Arzt As ArztLabel = Nothing
        Dim Gefunden As New List(Of String)
        Dim Eintrag As String = ""
        ' Beantworte runs ShowDialog on the selection form and passes that form to the Sub. Each
        ' nested Beantworte call answers the dialog that a button opens. Setting Cancel at the end
        ' closes the selection form, so ShowDialog returns and the assertions run.
        Beantworte(Sub() Auswahl.ShowDialog(),
            Sub(F)
                Beantworte(AddressOf Auswahl.CommandPanel1.ButtonNew.PerformClick,
                    Sub(Dlg As frm_Arzt_Bearbeiten)
                        Dlg.Adress_Editor1.NachnameTextBox.Text = "Zahn"
                        Dlg.Adress_Editor1.VornameTextBox.Text = "Zacharias"
                        Dlg.OkAbortPanel1.ButtonOK.PerformClick()
                    End Sub)
                Auswahl.TextBoxSuche.Text = "zahn"
                ' The search is typed in lower case, and the assertion below expects exactly one
                ' hit with the new surname. Selecting that item is what Edit and Delete then act
                ' on.
                For Each Item As ArztLabelListViewItem In Auswahl.ListViewArztauswahl.Items
                    Gefunden.Add(Item.Text)
                    Arzt = Item.Lbl
                    Item.Selected = True
                Next
                Beantworte(AddressOf Auswahl.CommandPanel1.ButtonEdit.PerformClick,
                    Sub(Dlg As frm_Arzt_Bearbeiten)
                        Dlg.Adress_Editor1.OrtTextBox.Text = "Zell"
                        Dlg.OkAbortPanel1.ButtonOK.PerformClick()
                    End Sub)
                Eintrag = Auswahl.ListViewArztauswahl.SelectedItems(0).Text
                ' Delete asks for confirmation in a message box, which is answered "Ja".
                Beantworte(AddressOf Auswahl.CommandPanel1.ButtonDelete.PerformClick, "Ja")
                F.DialogResult = DialogResult.Cancel
            End Sub)

        Assert.Equal({"Zahn Zacharias"}, Gefunden)
        Assert.Equal("Zahn Zacharias Zell", Eintrag)
        ' After deletion, the doctor's ID must be gone both from the index file and as the name of
        ' its own file.
        Dim Pfad As String = Application.StartupPath & "\Daten\Aerzte"
        Assert.DoesNotContain(Arzt.ID, File.ReadAllText(Pfad & "\Aerzte.xml"))
        Assert.False(File.Exists(Pfad & "\" & Arzt.ID & ".xml"))
    End Sub

End Class
