' Shell: only what the build needs, empty bodies. Issue 5 (printing) replaces it.
Public Class PatientenListeDrucker
    Public Sub New(ByVal Labels As PatientLabelGroupCollection)
    End Sub
    Public Sub Seitenansicht_Zeigen()
    End Sub
End Class
