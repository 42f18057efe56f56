<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UnterschriftEditorItem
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
        Me.Button1 = New System.Windows.Forms.Button()
        Me.HighlightPainter1 = New Visite.HighlightPainter()
        Me.TextBoxName = New System.Windows.Forms.TextBox()
        Me.ComboBoxDienstgrad = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(-2, -2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(20, 23)
        Me.Button1.TabIndex = 9
        Me.Button1.UseVisualStyleBackColor = True
        '
        'HighlightPainter1
        '
        Me.HighlightPainter1.Color = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.HighlightPainter1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.HighlightPainter1.Location = New System.Drawing.Point(0, 19)
        Me.HighlightPainter1.Name = "HighlightPainter1"
        Me.HighlightPainter1.Size = New System.Drawing.Size(444, 1)
        Me.HighlightPainter1.TabIndex = 0
        Me.HighlightPainter1.Text = "HighlightPainter1"
        '
        'TextBoxName
        '
        Me.TextBoxName.Location = New System.Drawing.Point(22, -1)
        Me.TextBoxName.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxName.Multiline = True
        Me.TextBoxName.Name = "TextBoxName"
        Me.TextBoxName.Size = New System.Drawing.Size(212, 21)
        Me.TextBoxName.TabIndex = 11
        '
        'ComboBoxDienstgrad
        '
        Me.ComboBoxDienstgrad.FormattingEnabled = True
        Me.ComboBoxDienstgrad.Items.AddRange(New Object() {"AIW", "Assistenzarzt", "Oberarzt", "Chefarzt"})
        Me.ComboBoxDienstgrad.Location = New System.Drawing.Point(233, -1)
        Me.ComboBoxDienstgrad.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboBoxDienstgrad.Name = "ComboBoxDienstgrad"
        Me.ComboBoxDienstgrad.Size = New System.Drawing.Size(212, 21)
        Me.ComboBoxDienstgrad.TabIndex = 12
        '
        'UnterschriftEditorItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TextBoxName)
        Me.Controls.Add(Me.ComboBoxDienstgrad)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.HighlightPainter1)
        Me.Name = "UnterschriftEditorItem"
        Me.Size = New System.Drawing.Size(444, 20)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents HighlightPainter1 As Visite.HighlightPainter
    Friend WithEvents TextBoxName As System.Windows.Forms.TextBox
    Friend WithEvents ComboBoxDienstgrad As System.Windows.Forms.ComboBox


End Class
