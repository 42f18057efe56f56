''' <summary>
''' Prints the X-ray findings of the current patients, with date and text, under each patient's
''' label text and room.
''' </summary>
Public Class RoentgenDrucker
    Inherits Drucker

    Public Sub New()
        MyBase.New()
        ' Dates before this count as unset and are left out.
        Dim Unset As New Date(1860, 1, 1)
        For Each Pat As Patient In DataProvider.PatientProvider.TempAktuellePatienten
            Dim Strings As New List(Of ColorString)
            For Each Bf As BefundTextEintrag In Pat.Befunde
                ' X-ray categories begin with "Rö", as the default keyword "Rö Thorax" does.
                If Not Bf.IsEmpty AndAlso Bf.Kategorie.Trim.ToLower.StartsWith("rö") Then
                    Dim Datum As String = ""
                    If Bf.Datum >= Unset Then Datum = " " & Format(Bf.Datum, "d.M.yyyy")
                    Strings.Add(New ColorString(Chr(183)))
                    Strings.Add(New ColorString(Bf.Kategorie & Datum, ColorLib.ZimmerColor))
                    Strings.Add(New ColorString(Bf.Text))
                End If
            Next
            AddBlock("Zimmer " & Pat.Label.Zimmernummer & " - " & Pat.Label.KurzText, Strings)
        Next
    End Sub

End Class
