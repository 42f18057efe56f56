''' <summary>
''' Five values fixed at 0 through 4; Normosom is the zero default.
''' </summary>
Public Enum HabitusTypen
    Normosom = 0
    Leptosom = 1
    Pyknisch = 2
    Athletisch = 3
    Asthenisch = 4
End Enum
