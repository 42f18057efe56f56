Imports System.IO

''' <summary>
''' Answers the modal dialogs that the program opens, as a user would.
''' </summary>
Module Dialoge

    ''' <summary>
    ''' Runs Aktion and answers each dialog it opens with the next of Antworten: the file name for a
    ''' file dialog, the folder for a folder dialog, the password for frm_PasswortAngabe, "Ja", "Nein"
    ''' or "OK" for a message box, or a Sub that works the dialog itself.
    ''' Returns each dialog's title, for a message box its text.
    ''' </summary>
    Public Function Beantworte(ByVal Aktion As Action, ByVal ParamArray Antworten() As Object) As List(Of String)
        Dim Gesehen As New List(Of String)
        Dim Offen As New Queue(Of Object)(Antworten)
        Dim Beantwortet As New List(Of Form)
        ' Both file dialogs open on the desktop folder; Mono reports a missing one in a message box of its own.
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
        Using T As New Timer With {.Interval = 100}
            AddHandler T.Tick,
                Sub()
                    Dim Dlg As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
                    If Dlg Is Nothing OrElse Beantwortet.Contains(Dlg) Then Return
                    Beantwortet.Add(Dlg)
                    Dim Antwort As Object = If(Offen.Count > 0, Offen.Dequeue, Nothing)
                    Dim Nachricht = Dlg.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                    Gesehen.Add(If(Nachricht Is Nothing, Dlg.Text, Nachricht.GetValue(Dlg)))
                    If Antwort Is Nothing Then
                        Dlg.DialogResult = DialogResult.Cancel
                    ElseIf TypeOf Antwort Is [Delegate] Then
                        Antwort.DynamicInvoke(Dlg)
                    ElseIf TypeOf Dlg Is frm_PasswortAngabe Then
                        CType(Dlg, frm_PasswortAngabe).TextBox1.Text = Antwort
                        CType(Dlg, frm_PasswortAngabe).OkAbortPanel1.ButtonOK.PerformClick()
                    ElseIf Nachricht IsNot Nothing Then
                        Dlg.DialogResult = If(Antwort = "Ja", DialogResult.Yes, If(Antwort = "Nein", DialogResult.No, DialogResult.OK))
                    ElseIf Dlg.Controls.OfType(Of TreeView).Any Then
                        ' Mono's folder dialog: its tree knows the dialog, whose path OK hands back.
                        Dim Baum As TreeView = Dlg.Controls.OfType(Of TreeView).First
                        CType(Baum.GetType.GetField("parentDialog", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Baum), FolderBrowserDialog).SelectedPath = Antwort
                        CType(Dlg.AcceptButton, Button).PerformClick()
                    Else
                        Dim Dateiname As ComboBox = Dlg.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                        Dateiname.Text = Antwort
                        CType(Dlg.AcceptButton, Button).PerformClick()
                    End If
                End Sub
            T.Start()
            Aktion()
        End Using
        Assert.Empty(Offen)
        Assert.Equal(Antworten.Length, Gesehen.Count)
        Return Gesehen
    End Function

    ''' <summary>
    ''' Deletes the patients a test made, each with its file, as the program deletes the active one.
    ''' </summary>
    Public Sub LoeschePatienten(ByVal Labels As IEnumerable(Of PatientLabel))
        For Each Lbl As PatientLabel In Labels
            DataProvider.PatientProvider.SetActive(Lbl)
            DataProvider.PatientProvider.DeleteActivePatient()
        Next
    End Sub

End Module
