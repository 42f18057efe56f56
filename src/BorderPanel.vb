''' <summary>
''' Panel with a visual-style border whose children belong in PanelContents, a docked-fill inner
''' panel that the one-pixel padding keeps off the border.
''' </summary>
Public Class BorderPanel
    Inherits Panel
    ''' <summary>
    ''' Callers add their controls here, not to the outer panel, so the border stays visible.
    ''' </summary>
    Friend PanelContents As Panel
    
    Public Sub New()
        MyBase.New()
        Me.Padding = New Padding(1)
        Me.ResizeRedraw = True
        PanelContents = New Panel
        PanelContents.Dock = DockStyle.Fill
        Me.Controls.Add(PanelContents)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        MyBase.OnPaint(e)
     

        System.Windows.Forms.ControlPaint.DrawVisualStyleBorder(e.Graphics, New Rectangle(0, 0, Me.Width - 1, Me.Height - 1))
    End Sub

End Class
