''' <summary>
''' Prints the current ward round: per patient its label text, Diagnosen, Untersuchungen,
''' Aufgaben, Ausstehend and Gestern / Heute / Morgen.
''' </summary>
Public Class VisiteDrucker
    Inherits Drucker

    ''' <summary>
    ''' Takes rooms, beds and patients in the order of the room view. Patients outside the
    ''' round's rooms (the view's "Ohne Bett") are not part of it.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Dim Station As New PatientStationsSelectorSource(Nothing)
        For Each Zimmer As StationsZimmerItem In Station.Zimmer
            If Zimmer Is Station.OhneBettZimmer Then Continue For
            For Each Bett As StationsBettItem In Zimmer.Betten
                For Each Item As StationsPatientItem In Bett.Patienten
                    AddPatient(DataProvider.PatientProvider.GetTempPatient(Item.Label))
                Next
            Next
        Next
    End Sub

    Private Sub AddPatient(ByVal Pat As Patient)
        AddUeberschrift(Pat.Label.KurzText)
        AddGruppe("Diagnosen", Pat.Diagnosen.GetColorStrings)
        AddGruppe("Untersuchungen", Pat.Befunde.GetColorStrings)
        AddGruppe("Aufgaben", Pat.Aufgaben.GetColorStrings)

        Dim Ausstehend As New AusstehendSammlung(Pat, DataProvider.BefundStichworte)
        Dim Strings As New List(Of ColorString)
        For Each S As String In Ausstehend.AusstehendePflichtBefunde
            Strings.Add(New ColorString(Chr(183) & " " & S, ColorLib.WarningColor))
        Next
        For Each S As String In Ausstehend.LeerBefunde
            ' The list's blank input row comes as an empty entry.
            If S.Trim <> "" Then Strings.Add(New ColorString(Chr(183) & " " & S.Trim))
        Next
        AddGruppe("Ausstehend", Strings)

        Dim GHM As New GesternHeuteMorgenSammlung(Pat, DataProvider.BefundStichworte)
        Strings = New List(Of ColorString)
        AddTag(Strings, "Gestern", GHM.Gestern)
        AddTag(Strings, "Heute", GHM.Heute)
        AddTag(Strings, "Morgen", GHM.Morgen)
        AddGruppe("Gestern / Heute / Morgen", Strings)

        Areas.Add(New EmptyLineArea)
    End Sub

    ''' <summary>
    ''' One line per day that has entries, e.g. "· Heute: Labor, Entlassung".
    ''' </summary>
    Private Sub AddTag(ByVal Strings As List(Of ColorString), ByVal Tag As String, ByVal Eintraege As List(Of String))
        If Eintraege.Count > 0 Then
            Strings.Add(New ColorString(Chr(183) & " " & Tag & ": " & String.Join(", ", Eintraege.ToArray)))
        End If
    End Sub

End Class
