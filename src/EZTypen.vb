''' <summary>
''' Four values fixed at 0 through 3; Gut is the zero default.
''' </summary>
Public Enum EZTypen
    Gut = 0
    Ausreichend = 1
    Reduziert = 2
    StarkReduziert = 3
End Enum
