''' <summary>
''' Builds a 444×20 row with a 20×23 button at the left and a content panel filling the rest, both
''' nudged to negative offsets so their borders sit outside the row. When the row is resized, the
''' anchors stretch the panel in every direction, while the button keeps its width and only
''' stretches vertically.
''' </summary>
Public Class EditorItem

    Public Sub New()

        Me.Button1 = New System.Windows.Forms.Button
        Me.PanelContent = New System.Windows.Forms.Panel

        Button1.Location = New System.Drawing.Point(-2, -2)
        Button1.Size = New System.Drawing.Size(20, 23)
        PanelContent.Location = New System.Drawing.Point(22, -1)
        PanelContent.Size = New System.Drawing.Size(423, 20)

        Me.Controls.Add(PanelContent)
        Me.Controls.Add(Button1)

        Me.Size = New System.Drawing.Size(444, 20)

        PanelContent.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Button1.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
    End Sub
End Class
