''' <summary>
''' One group of patient list entries, e.g. the beds of one room.
''' </summary>
Public Class PatientLabelGroup
    Inherits List(Of IPatientDisplayElement)

    Public Title As String

    Public Sub New(ByVal Title As String)
        Me.Title = Title
    End Sub

End Class
