''' <summary>
''' Contract for an item with short text, a Geschlechter value, activation, and change or removal
''' events.
''' </summary>
Public Interface ILabel
    Property KurzText() As String
    Property Geschlecht() As Geschlechter
    Event Changed()
    Sub SetActive()
    Event Remove()
End Interface
