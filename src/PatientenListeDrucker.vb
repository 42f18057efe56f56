''' <summary>
''' Prints a patient list view: its title, then each group's title and one line per entry.
''' </summary>
Public Class PatientenListeDrucker
    Inherits Drucker

    Public Sub New(ByVal Labels As PatientLabelGroupCollection)
        MyBase.New()
        AddUeberschrift(Labels.Title)
        For Each Gruppe As PatientLabelGroup In Labels
            Dim Zeilen As New ColorStringLineGroup(TextFont)
            ' Only the room view names its groups.
            If Gruppe.Title <> "" Then Zeilen.Add(New ColorString(Gruppe.Title, ColorLib.HeadLineColor))
            For Each Element As IPatientDisplayElement In Gruppe
                ' Empty beds stand back in the normal grey.
                If Element.IsPatientLabel Then
                    Zeilen.Add(New ColorString(Element.DisplayTitle, Color.Black))
                Else
                    Zeilen.Add(New ColorString(Element.DisplayTitle))
                End If
            Next
            Areas.Add(Zeilen)
            Areas.Add(New EmptyLineArea)
        Next
    End Sub

End Class
