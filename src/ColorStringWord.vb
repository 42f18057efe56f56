' Shell: only what the build needs, empty bodies. Issue 3 (coloured summary text) replaces it.
Public Class ColorStringWord
    Public Sub New(ByVal Text As String, ByVal Source As ColorString)
    End Sub
End Class
