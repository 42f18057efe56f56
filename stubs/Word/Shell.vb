' Shell of the Word stand-in: only what the build needs, empty bodies. Issue 4 (letters) replaces it.
Public Enum WdCollapseDirection
    wdCollapseEnd = 0
End Enum
Public Enum WdLineStyle
    wdLineStyleNone = 0
End Enum
Public Enum WdAutoFitBehavior
    wdAutoFitContent = 1
End Enum
Public Class Application
    Public Visible As Boolean
    Public Documents As New Documents
End Class
Public Class Documents
    Public Function Add(ByVal Template As Object) As Document
        Return Nothing
    End Function
End Class
Public Class Document
    Public Bookmarks As Bookmarks
    Public Function Range(ByVal Start As Object, ByVal [End] As Object) As Range
        Return Nothing
    End Function
    Public Sub SaveAs(ByVal FileName As Object)
    End Sub
End Class
Public Class Bookmarks
    Implements IEnumerable
    Public ShowHidden As Boolean
    Public Function Item(ByVal Index As Object) As Bookmark
        Return Nothing
    End Function
    Public Function Add(ByVal Name As String, ByVal Range As Object) As Bookmark
        Return Nothing
    End Function
    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Nothing
    End Function
End Class
Public Class Bookmark
    Public Name As String
    Public Range As Range
End Class
Public Class Range
    Public Text As String
    Public Start As Integer
    Public Font As New Font
    Public Bookmarks As Bookmarks
    Public Tables As Tables
    Public ParagraphFormat As New ParagraphFormat
    Public ListFormat As New ListFormat
    Public Sub Collapse(ByVal Direction As Object)
    End Sub
End Class
Public Class Font
    Public Bold As Integer
End Class
Public Class ParagraphFormat
    Public SpaceBefore As Single
End Class
Public Class ListFormat
    Public Sub ApplyBulletDefault()
    End Sub
End Class
Public Class Tables
    Public Function Add(ByVal Range As Range, ByVal NumRows As Integer, ByVal NumColumns As Integer) As Table
        Return Nothing
    End Function
End Class
Public Class Table
    Public Range As Range
    Public Borders As New Borders
    Public Function Cell(ByVal Row As Integer, ByVal Column As Integer) As Cell
        Return Nothing
    End Function
    Public Sub AutoFitBehavior(ByVal Behavior As WdAutoFitBehavior)
    End Sub
End Class
Public Class Borders
    Public InsideLineStyle As WdLineStyle
    Public OutsideLineStyle As WdLineStyle
End Class
Public Class Cell
    Public Range As Range
End Class
