<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UpDownPanel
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
        Me.ButtonMoveDown = New System.Windows.Forms.Button
        Me.ButtonMoveUp = New System.Windows.Forms.Button
        Me.ButtonSort = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'ButtonMoveDown
        '
        Me.ButtonMoveDown.Enabled = False
        Me.ButtonMoveDown.Image = My.Resources.Resources.arrow_down_16
        Me.ButtonMoveDown.Location = New System.Drawing.Point(28, 2)
        Me.ButtonMoveDown.Name = "ButtonMoveDown"
        Me.ButtonMoveDown.Size = New System.Drawing.Size(24, 24)
        Me.ButtonMoveDown.TabIndex = 3
        Me.ButtonMoveDown.UseVisualStyleBackColor = True
        '
        'ButtonMoveUp
        '
        Me.ButtonMoveUp.Enabled = False
        Me.ButtonMoveUp.Image = My.Resources.Resources.arrow_up_16
        Me.ButtonMoveUp.Location = New System.Drawing.Point(54, 2)
        Me.ButtonMoveUp.Name = "ButtonMoveUp"
        Me.ButtonMoveUp.Size = New System.Drawing.Size(24, 24)
        Me.ButtonMoveUp.TabIndex = 0
        Me.ButtonMoveUp.UseVisualStyleBackColor = True
        '
        'ButtonSort
        '
        Me.ButtonSort.Enabled = False
        Me.ButtonSort.Image = My.Resources.Resources.SortHS
        Me.ButtonSort.Location = New System.Drawing.Point(2, 2)
        Me.ButtonSort.Name = "ButtonSort"
        Me.ButtonSort.Size = New System.Drawing.Size(24, 24)
        Me.ButtonSort.TabIndex = 4
        Me.ButtonSort.UseVisualStyleBackColor = True
        '
        'UpDownPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ButtonSort)
        Me.Controls.Add(Me.ButtonMoveDown)
        Me.Controls.Add(Me.ButtonMoveUp)
        Me.Name = "UpDownPanel"
        Me.Size = New System.Drawing.Size(80, 28)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonMoveUp As System.Windows.Forms.Button
    Friend WithEvents ButtonMoveDown As System.Windows.Forms.Button
    Friend WithEvents ButtonSort As System.Windows.Forms.Button
End Class
