''' <summary>
''' Panel that keeps its children one pixel inside the edge and redraws a visual-style border around
''' itself on every paint and resize.
''' </summary>
Public Class BlueBorderPanel
    Inherits Panel

    Public Sub New()
        MyBase.New()
        Me.Padding = New Padding(1)
        Me.ResizeRedraw = True
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        MyBase.OnPaint(e)


        System.Windows.Forms.ControlPaint.DrawVisualStyleBorder(e.Graphics, New Rectangle(0, 0, Me.Width - 1, Me.Height - 1))
    End Sub

End Class
