<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EintragsEditor
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PanelTop = New System.Windows.Forms.Panel
        Me.BorderPanel1 = New Visite.BorderPanel
        Me.UpDownPanel1 = New Visite.UpDownPanel
        Me.SuspendLayout()
        '
        'PanelTop
        '
        Me.PanelTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelTop.Location = New System.Drawing.Point(1, 1)
        Me.PanelTop.Name = "PanelTop"
        Me.PanelTop.Size = New System.Drawing.Size(404, 32)
        Me.PanelTop.TabIndex = 0
        '
        'BorderPanel1
        '
        Me.BorderPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BorderPanel1.Location = New System.Drawing.Point(0, 33)
        Me.BorderPanel1.Name = "BorderPanel1"
        Me.BorderPanel1.Padding = New System.Windows.Forms.Padding(1)
        Me.BorderPanel1.Size = New System.Drawing.Size(406, 117)
        Me.BorderPanel1.TabIndex = 1
        '
        'UpDownPanel1
        '
        Me.UpDownPanel1.AlignLeft = False
        Me.UpDownPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.UpDownPanel1.Location = New System.Drawing.Point(1, 150)
        Me.UpDownPanel1.Name = "UpDownPanel1"
        Me.UpDownPanel1.Size = New System.Drawing.Size(404, 28)
        Me.UpDownPanel1.SortVisible = False
        Me.UpDownPanel1.TabIndex = 0
        '
        'EintragsEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.BorderPanel1)
        Me.Controls.Add(Me.UpDownPanel1)
        Me.Controls.Add(Me.PanelTop)
        Me.Name = "EintragsEditor"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Size = New System.Drawing.Size(406, 179)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelTop As System.Windows.Forms.Panel
    Friend WithEvents BorderPanel1 As Visite.BorderPanel
    Friend WithEvents UpDownPanel1 As Visite.UpDownPanel

End Class
