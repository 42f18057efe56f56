' Shell: only what the build needs, empty bodies. Issue 3 (coloured summary text) replaces it.
Public Class ColorStringGroup
    Inherits PrintArea
    Protected m_Strings As New List(Of ColorString)
    Protected m_Lines As New List(Of WordLine)
    Public Sub New(ByVal Font As Font)
    End Sub
    Public Sub Add(ByVal CS As ColorString)
    End Sub
    Public Function GetHeight(ByVal g As Graphics, ByVal Width As Single) As Single
        Return 0
    End Function
    Public Overridable Sub CreateLines(ByVal g As Graphics, ByVal BaseFont As Font, ByVal Width As Single, ByVal MaxSize As SizeF)
    End Sub
    Public Overrides Function GetNeededHeight(ByVal g As Graphics, ByVal Width As Single) As Single
        Return 0
    End Function
    Public Overrides Sub Print(ByVal g As Graphics, ByVal Left As Single, ByVal Top As Single, ByVal Width As Single)
    End Sub
End Class
