''' <summary>
''' Whenever the header resizes, places Label2 halfway across the width to the right of Label1.
''' </summary>
Public Class UnterschriftEditorHeader

	Private Sub UnterschriftEditorHeader_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Dim halfBoxWidth As Integer = (Me.Width - Label1.Left) \ 2 + 1
		Label2.Left = Label1.Left + halfBoxWidth - 1
	End Sub

End Class
