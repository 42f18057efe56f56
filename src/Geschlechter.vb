''' <summary>
''' Three values fixed at 0 through 2; maennlich is the zero default.
''' </summary>
Public Enum Geschlechter
    maennlich = 0
    weiblich = 1
    unpersoenlich = 2
End Enum
