<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TextEintragEditorItem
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
        Me.Button1 = New System.Windows.Forms.Button
        Me.HighlightPainter1 = New Visite.HighlightPainter
        Me.TextBoxDetails = New System.Windows.Forms.TextBox
        Me.CheckBoxWichtig = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(-2, -2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(20, 41)
        Me.Button1.TabIndex = 9
        Me.Button1.UseVisualStyleBackColor = True
        '
        'HighlightPainter1
        '
        Me.HighlightPainter1.Color = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.HighlightPainter1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.HighlightPainter1.Location = New System.Drawing.Point(0, 37)
        Me.HighlightPainter1.Name = "HighlightPainter1"
        Me.HighlightPainter1.Size = New System.Drawing.Size(444, 1)
        Me.HighlightPainter1.TabIndex = 0
        Me.HighlightPainter1.Text = "HighlightPainter1"
        '
        'TextBoxDetails
        '
        Me.TextBoxDetails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxDetails.Location = New System.Drawing.Point(43, -1)
        Me.TextBoxDetails.Multiline = True
        Me.TextBoxDetails.Name = "TextBoxDetails"
        Me.TextBoxDetails.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxDetails.Size = New System.Drawing.Size(402, 39)
        Me.TextBoxDetails.TabIndex = 13
        '
        'CheckBoxWichtig
        '
        Me.CheckBoxWichtig.AutoSize = True
        Me.CheckBoxWichtig.Location = New System.Drawing.Point(22, 3)
        Me.CheckBoxWichtig.Name = "CheckBoxWichtig"
        Me.CheckBoxWichtig.Size = New System.Drawing.Size(15, 14)
        Me.CheckBoxWichtig.TabIndex = 12
        Me.CheckBoxWichtig.UseVisualStyleBackColor = True
        '
        'TextEintragEditorItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TextBoxDetails)
        Me.Controls.Add(Me.CheckBoxWichtig)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.HighlightPainter1)
        Me.Name = "TextEintragEditorItem"
        Me.Size = New System.Drawing.Size(444, 38)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents HighlightPainter1 As Visite.HighlightPainter
    Friend WithEvents TextBoxDetails As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxWichtig As System.Windows.Forms.CheckBox

End Class
