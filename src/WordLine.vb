' Shell: only what the build needs, empty bodies. Issue 3 (coloured summary text) replaces it.
Public Class WordLine
    Public Sub AddWord(ByVal Word As ColorStringWord)
    End Sub
End Class
