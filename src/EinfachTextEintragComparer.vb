''' <summary>
''' Orders EinfachTextEintrag items by their Text alone, for any sort method that takes an
''' IComparer.
''' </summary>
Public Class EinfachTextEintragComparer
    Implements IComparer(Of EinfachTextEintrag)

    ''' <summary>
    ''' A Nothing x or x.Text throws; a Nothing y.Text returns positive, so y sorts first.
    ''' </summary>
    Public Function Compare(x As EinfachTextEintrag, y As EinfachTextEintrag) As Integer Implements IComparer(Of EinfachTextEintrag).Compare
        ' Culture-sensitive comparison, as String.CompareTo does.
        Return x.Text.CompareTo(y.Text)
    End Function
End Class
