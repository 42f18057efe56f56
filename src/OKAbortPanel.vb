''' <summary>
''' Ein kleines Usercontrol mit zwei Buttons OK und Abbrechen
''' </summary>
Public Class OKAbortPanel

    ''' <summary>
    ''' Both buttons close the parent form. The DialogResult set on each button tells the caller
    ''' which one was pressed. The panel must sit on a form.
    ''' </summary>
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Me.ParentForm.Close()
    End Sub

    Private Sub ButtonAbbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAbbrechen.Click
        Me.ParentForm.Close()
    End Sub
End Class
