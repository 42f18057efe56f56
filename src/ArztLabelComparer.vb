''' <summary>
''' Orders doctor labels by short text using String.CompareTo; a Nothing label or short text throws.
''' </summary>
Public Class ArztLabelComparer
    Implements System.Collections.Generic.IComparer(Of Visite.ArztLabel)

    Public Function Compare(ByVal x As Visite.ArztLabel, ByVal y As Visite.ArztLabel) As Integer Implements System.Collections.Generic.IComparer(Of Visite.ArztLabel).Compare
        Return x.KurzText.CompareTo(y.KurzText)
    End Function
End Class
