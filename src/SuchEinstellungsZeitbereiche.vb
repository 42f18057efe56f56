''' <summary>
''' Integer-based values fixed at 0 through 3; Aktuelle is the zero default.
''' </summary>
Public Enum SuchEinstellungsZeitbereiche As Integer
    Aktuelle = 0
    Entlassene = 1
    Alle = 2
    VierzehnTage = 3
End Enum
