''' <summary>
''' Stands for an empty bed among patient display elements, with the fixed title "Leeres Bett" and
''' IsPatientLabel always False.
''' </summary>
Public Class LeerBettLabel

    Implements IPatientDisplayElement

    Public ReadOnly Property DisplayTitle() As String Implements IPatientDisplayElement.DisplayTitle
        Get
            Return "Leeres Bett"
        End Get
    End Property

    Public ReadOnly Property IsPatientLabel() As Boolean Implements IPatientDisplayElement.IsPatientLabel
        Get
            Return False
        End Get
    End Property

End Class
