' Shell: only what the build needs. Issue 3 (coloured summary text) writes it.
Public MustInherit Class PrintArea
    Public MustOverride Function GetNeededHeight(ByVal g As Graphics, ByVal Width As Single) As Single
    Public MustOverride Sub Print(ByVal g As Graphics, ByVal Left As Single, ByVal Top As Single, ByVal Width As Single)
End Class
