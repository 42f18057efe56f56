''' <summary>
''' Prints the general tasks, the tasks of each current patient that has some, and the tips.
''' </summary>
Public Class AufgabenTippsDrucker
    Inherits Drucker

    Public Sub New()
        MyBase.New()
        AddBlock("Generelle Aufgaben", DataProvider.Aufgaben.GetColorStrings)
        For Each Pat As Patient In DataProvider.PatientProvider.TempAktuellePatienten
            AddBlock(Pat.Label.KurzText, Pat.Aufgaben.GetColorStrings)
        Next
        AddBlock("Tipps", DataProvider.Tipps.GetColorStrings)
    End Sub

End Class
