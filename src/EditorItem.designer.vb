Partial Class EditorItem
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents PanelContent As System.Windows.Forms.Panel
End Class
