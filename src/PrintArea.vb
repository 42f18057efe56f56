''' <summary>
''' A block that a print site stacks on a page: it can say how high it gets at a given width and
''' draw itself there.
''' </summary>
Public MustInherit Class PrintArea

#Region "Methods"

    Public MustOverride Function GetNeededHeight(ByVal g As Graphics, ByVal Width As Single) As Single
    Public MustOverride Sub Print(ByVal g As Graphics, ByVal Left As Single, ByVal Top As Single, ByVal Width As Single)

#End Region

End Class
