''' <summary>
''' Three values fixed at 0 through 2; Kein is the zero default.
''' </summary>
Public Enum IkterusTypen
    Kein = 0
    Ikterus = 1
    SklerenIkterus = 2
End Enum
