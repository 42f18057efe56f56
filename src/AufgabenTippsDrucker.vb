' Shell: only what the build needs, empty bodies. Issue 5 (printing) replaces it.
Public Class AufgabenTippsDrucker
    Public Sub Seitenansicht_Zeigen()
    End Sub
End Class
