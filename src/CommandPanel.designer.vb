<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CommandPanel
    Inherits System.Windows.Forms.UserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ButtonEdit = New System.Windows.Forms.Button
        Me.ButtonDelete = New System.Windows.Forms.Button
        Me.ButtonNew = New System.Windows.Forms.Button
        Me.ButtonMoveDown = New System.Windows.Forms.Button
        Me.ButtonMoveRight = New System.Windows.Forms.Button
        Me.ButtonMoveLeft = New System.Windows.Forms.Button
        Me.ButtonMoveUp = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'ButtonEdit
        '
        Me.ButtonEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonEdit.Enabled = False
        Me.ButtonEdit.Image = My.Resources.Resources.applications_16
        Me.ButtonEdit.Location = New System.Drawing.Point(108, 2)
        Me.ButtonEdit.Name = "ButtonEdit"
        Me.ButtonEdit.Size = New System.Drawing.Size(24, 24)
        Me.ButtonEdit.TabIndex = 6
        Me.ButtonEdit.UseVisualStyleBackColor = True
        '
        'ButtonDelete
        '
        Me.ButtonDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonDelete.Enabled = False
        Me.ButtonDelete.Image = My.Resources.Resources.delete_16
        Me.ButtonDelete.Location = New System.Drawing.Point(136, 2)
        Me.ButtonDelete.Name = "ButtonDelete"
        Me.ButtonDelete.Size = New System.Drawing.Size(24, 24)
        Me.ButtonDelete.TabIndex = 5
        Me.ButtonDelete.UseVisualStyleBackColor = True
        '
        'ButtonNew
        '
        Me.ButtonNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonNew.Image = My.Resources.Resources.add_16
        Me.ButtonNew.Location = New System.Drawing.Point(162, 2)
        Me.ButtonNew.Name = "ButtonNew"
        Me.ButtonNew.Size = New System.Drawing.Size(24, 24)
        Me.ButtonNew.TabIndex = 4
        Me.ButtonNew.UseVisualStyleBackColor = True
        '
        'ButtonMoveDown
        '
        Me.ButtonMoveDown.Enabled = False
        Me.ButtonMoveDown.Image = My.Resources.Resources.arrow_down_16
        Me.ButtonMoveDown.Location = New System.Drawing.Point(54, 2)
        Me.ButtonMoveDown.Name = "ButtonMoveDown"
        Me.ButtonMoveDown.Size = New System.Drawing.Size(24, 24)
        Me.ButtonMoveDown.TabIndex = 3
        Me.ButtonMoveDown.UseVisualStyleBackColor = True
        '
        'ButtonMoveRight
        '
        Me.ButtonMoveRight.Enabled = False
        Me.ButtonMoveRight.Image = My.Resources.Resources.arrow_forward_16
        Me.ButtonMoveRight.Location = New System.Drawing.Point(28, 2)
        Me.ButtonMoveRight.Name = "ButtonMoveRight"
        Me.ButtonMoveRight.Size = New System.Drawing.Size(24, 24)
        Me.ButtonMoveRight.TabIndex = 2
        Me.ButtonMoveRight.UseVisualStyleBackColor = True
        '
        'ButtonMoveLeft
        '
        Me.ButtonMoveLeft.Enabled = False
        Me.ButtonMoveLeft.Image = My.Resources.Resources.arrow_back_16
        Me.ButtonMoveLeft.Location = New System.Drawing.Point(2, 2)
        Me.ButtonMoveLeft.Name = "ButtonMoveLeft"
        Me.ButtonMoveLeft.Size = New System.Drawing.Size(24, 24)
        Me.ButtonMoveLeft.TabIndex = 1
        Me.ButtonMoveLeft.UseVisualStyleBackColor = True
        '
        'ButtonMoveUp
        '
        Me.ButtonMoveUp.Enabled = False
        Me.ButtonMoveUp.Image = My.Resources.Resources.arrow_up_16
        Me.ButtonMoveUp.Location = New System.Drawing.Point(80, 2)
        Me.ButtonMoveUp.Name = "ButtonMoveUp"
        Me.ButtonMoveUp.Size = New System.Drawing.Size(24, 24)
        Me.ButtonMoveUp.TabIndex = 0
        Me.ButtonMoveUp.UseVisualStyleBackColor = True
        '
        'CommandPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ButtonEdit)
        Me.Controls.Add(Me.ButtonDelete)
        Me.Controls.Add(Me.ButtonNew)
        Me.Controls.Add(Me.ButtonMoveDown)
        Me.Controls.Add(Me.ButtonMoveRight)
        Me.Controls.Add(Me.ButtonMoveLeft)
        Me.Controls.Add(Me.ButtonMoveUp)
        Me.Name = "CommandPanel"
        Me.Size = New System.Drawing.Size(188, 28)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonMoveUp As System.Windows.Forms.Button
    Friend WithEvents ButtonMoveLeft As System.Windows.Forms.Button
    Friend WithEvents ButtonMoveRight As System.Windows.Forms.Button
    Friend WithEvents ButtonMoveDown As System.Windows.Forms.Button
    Friend WithEvents ButtonNew As System.Windows.Forms.Button
    Friend WithEvents ButtonDelete As System.Windows.Forms.Button
    Friend WithEvents ButtonEdit As System.Windows.Forms.Button

End Class
