''' <summary>
''' Three values fixed at 0 through 2; FehlendUndLeer is the zero default.
''' </summary>
Public Enum SuchEinstellungsBefundAuswahlen
    FehlendUndLeer = 0
    Leer = 1
    Befunde = 2
End Enum
