''' <summary>
''' Seven values fixed at 0 through 6; Linkstyp is the zero default.
''' </summary>
Public Enum EKGLageTypen
    Linkstyp = 0
    Indifferenztyp = 1
    Steiltyp = 2
    Rechtstyp = 3
    Sagittaltyp = 4
    UeRechtstyp = 5
    UeLinkstyp = 6
End Enum
