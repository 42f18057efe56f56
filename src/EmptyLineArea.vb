' A print area that draws nothing but always asks for a height of 20, leaving a fixed blank gap
' between other areas.
Imports System
Imports System.Drawing

Public Class EmptyLineArea
    Inherits PrintArea

    Public Sub New()
        MyBase.New()

    End Sub

#Region "Methods"
    Public Overrides Function GetNeededHeight(ByVal g As System.Drawing.Graphics, ByVal Width As Single) As Single
        Return 20
    End Function

    Public Overrides Sub Print(ByVal g As System.Drawing.Graphics, ByVal Left As Single, ByVal Top As Single, ByVal Width As Single)
        ' nichts zu zeichnen.
    End Sub
#End Region

End Class
