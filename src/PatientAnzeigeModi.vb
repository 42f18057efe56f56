''' <summary>
''' Six values fixed at 0 through 5; Start is the zero default.
''' </summary>
Public Enum PatientAnzeigeModi
    Start = 0
    Zimmer = 1
    ABisZ = 2
    Entlassene = 3
    Alle = 4
    Spezial = 5
End Enum
