''' <summary>
''' The labels of a patient list view, in groups (one per room in the room view), under the
''' view's title.
''' </summary>
Public Class PatientLabelGroupCollection
    Inherits List(Of PatientLabelGroup)

    Public Title As String

    Public Sub New(ByVal Title As String)
        Me.Title = Title
    End Sub

End Class
