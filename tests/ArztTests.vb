Imports System.IO

Public Class ArztTests

    <Fact>
    Public Sub NewDoctorIsFoundEditedAndDeletedWithHisFile()
        Dim Aerzte As ArztProvider = DataProvider.ArztProvider
        Dim Vorher As New List(Of ArztLabel)(Aerzte)
        Dim Auswahl As New frm_Aerzte_Auswaehlen
        Dim Arzt As ArztLabel = Nothing
        Dim Gefunden As New List(Of String)
        Dim Eintrag As String = ""
        Try
            Zeige(Auswahl,
                  Sub(F) Auswahl.CommandPanel1.ButtonNew.PerformClick(),
                  Sub(Dlg As frm_Arzt_Bearbeiten)
                      Dlg.Adress_Editor1.NachnameTextBox.Text = "Zahn"
                      Dlg.Adress_Editor1.VornameTextBox.Text = "Zacharias"
                      Dlg.OkAbortPanel1.ButtonOK.PerformClick()
                  End Sub,
                  Sub(F)
                      Auswahl.TextBoxSuche.Text = "zahn"
                      For Each Item As ArztLabelListViewItem In Auswahl.ListViewArztauswahl.Items
                          Gefunden.Add(Item.Text)
                          Arzt = Item.Lbl
                          Item.Selected = True
                      Next
                      Auswahl.CommandPanel1.ButtonEdit.PerformClick()
                  End Sub,
                  Sub(Dlg As frm_Arzt_Bearbeiten)
                      Dlg.Adress_Editor1.OrtTextBox.Text = "Zell"
                      Dlg.OkAbortPanel1.ButtonOK.PerformClick()
                  End Sub,
                  Sub(F)
                      Eintrag = Auswahl.ListViewArztauswahl.SelectedItems(0).Text
                      Auswahl.CommandPanel1.ButtonDelete.PerformClick()
                  End Sub,
                  Sub(Frage) Frage.DialogResult = DialogResult.Yes)
        Finally
            ' The closed dialog, as in the program, still listens to the provider and would sort the
            ' list on each doctor another test adds; the other tests expect the template doctor first.
            GetType(frm_Aerzte_Auswaehlen).GetProperty("m_Provider", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(Auswahl, Nothing)
            Aerzte.Clear()
            Aerzte.AddRange(Vorher)
            Aerzte.Geaendert = True
            Aerzte.Speichern()
        End Try

        Assert.Equal({"Zahn Zacharias"}, Gefunden)
        Assert.Equal("Zahn Zacharias Zell", Eintrag)
        Dim Pfad As String = Application.StartupPath & "\Daten\Aerzte"
        Assert.DoesNotContain(Arzt.ID, File.ReadAllText(Pfad & "\Aerzte.xml"))
        Assert.False(File.Exists(Pfad & "\" & Arzt.ID & ".xml"))
    End Sub

    ''' <summary>
    ''' Shows the dialog modally, as the program does, and runs each step on the modal form on top
    ''' as soon as it is another form than the last step's; when the steps are done, the form on
    ''' top is cancelled.
    ''' </summary>
    Private Shared Sub Zeige(ByVal Dialog As Form, ByVal ParamArray Schritte() As Action(Of Form))
        Dim Offen As New Queue(Of Action(Of Form))(Schritte)
        Dim Zuletzt As Form = Nothing
        Using T As New Timer With {.Interval = 100}
            AddHandler T.Tick,
                Sub()
                    Dim Dlg As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
                    If Dlg Is Nothing OrElse Dlg Is Zuletzt Then Return
                    Zuletzt = Dlg
                    If Offen.Count = 0 Then
                        Dlg.DialogResult = DialogResult.Cancel
                    Else
                        ' Outside the tick, so that a dialog the step opens does not hold up the timer.
                        Dlg.BeginInvoke(Offen.Dequeue, Dlg)
                    End If
                End Sub
            T.Start()
            Dialog.ShowDialog()
        End Using
        Assert.Empty(Offen)
    End Sub

End Class
