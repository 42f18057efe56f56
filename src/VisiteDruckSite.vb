' Stacks print areas down a page, drawing each at a running vertical offset that then grows by the
' height given with that area.
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop.Word

Public Class VisiteDruckSite
#Region "Fields"
    Private m_Areas As New List(Of PrintArea)()
    Private m_Heights As New List(Of Single)()
#End Region

    Public Sub AddArea(ByVal Height As Single, ByVal Area As PrintArea)
        m_Heights.Add(Height)
        m_Areas.Add(Area)
    End Sub
    Public Sub Print(ByVal g As Drawing.Graphics, ByVal Top As Single, ByVal Left As Single, ByVal Width As Single)
        Dim t As Single = Top
        Dim i As Integer = 0
        For Each Area As PrintArea In m_Areas
            Area.Print(g, Left, t, Width)
            ' The offset grows after drawing, so with Top 10 and heights 20 and 30 the areas start
            ' at 10 and 30.
            t += m_Heights(i)
            i += 1
        Next
    End Sub
End Class
