''' <summary>
''' Read-only contract giving a display title and whether the element is a patient label.
''' </summary>
Public Interface IPatientDisplayElement
    ReadOnly Property DisplayTitle() As String
    ReadOnly Property IsPatientLabel() As Boolean
End Interface
