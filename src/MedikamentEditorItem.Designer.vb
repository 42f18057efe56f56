<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MedikamentEditorItem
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
        Me.TextBoxHinweise = New System.Windows.Forms.TextBox()
        Me.TextBoxNacht = New System.Windows.Forms.TextBox()
        Me.TextBoxAbend = New System.Windows.Forms.TextBox()
        Me.TextBoxMittag = New System.Windows.Forms.TextBox()
        Me.TextBoxFrueh = New System.Windows.Forms.TextBox()
        Me.TextBoxMedikament = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(-2, -2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(20, 22)
        Me.Button1.TabIndex = 9
        Me.Button1.UseVisualStyleBackColor = True
        '
        'HighlightPainter1
        '
        Me.HighlightPainter1.Color = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.HighlightPainter1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.HighlightPainter1.Location = New System.Drawing.Point(0, 18)
        Me.HighlightPainter1.Name = "HighlightPainter1"
        Me.HighlightPainter1.Size = New System.Drawing.Size(444, 1)
        Me.HighlightPainter1.TabIndex = 0
        Me.HighlightPainter1.Text = "HighlightPainter1"
        '
        'TextBoxHinweise
        '
        Me.TextBoxHinweise.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxHinweise.Location = New System.Drawing.Point(316, -1)
        Me.TextBoxHinweise.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxHinweise.Name = "TextBoxHinweise"
        Me.TextBoxHinweise.Size = New System.Drawing.Size(129, 20)
        Me.TextBoxHinweise.TabIndex = 21
        '
        'TextBoxNacht
        '
        Me.TextBoxNacht.Location = New System.Drawing.Point(277, -1)
        Me.TextBoxNacht.Name = "TextBoxNacht"
        Me.TextBoxNacht.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxNacht.TabIndex = 20
        '
        'TextBoxAbend
        '
        Me.TextBoxAbend.Location = New System.Drawing.Point(238, -1)
        Me.TextBoxAbend.Name = "TextBoxAbend"
        Me.TextBoxAbend.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxAbend.TabIndex = 19
        '
        'TextBoxMittag
        '
        Me.TextBoxMittag.Location = New System.Drawing.Point(199, -1)
        Me.TextBoxMittag.Name = "TextBoxMittag"
        Me.TextBoxMittag.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxMittag.TabIndex = 18
        '
        'TextBoxFrueh
        '
        Me.TextBoxFrueh.Location = New System.Drawing.Point(160, -1)
        Me.TextBoxFrueh.Name = "TextBoxFrueh"
        Me.TextBoxFrueh.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxFrueh.TabIndex = 17
        '
        'TextBoxMedikament
        '
        Me.TextBoxMedikament.Location = New System.Drawing.Point(21, -1)
        Me.TextBoxMedikament.Name = "TextBoxMedikament"
        Me.TextBoxMedikament.Size = New System.Drawing.Size(140, 20)
        Me.TextBoxMedikament.TabIndex = 16
        '
        'MedikamentEditorItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TextBoxHinweise)
        Me.Controls.Add(Me.TextBoxNacht)
        Me.Controls.Add(Me.TextBoxAbend)
        Me.Controls.Add(Me.TextBoxMittag)
        Me.Controls.Add(Me.TextBoxFrueh)
        Me.Controls.Add(Me.TextBoxMedikament)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.HighlightPainter1)
        Me.Name = "MedikamentEditorItem"
        Me.Size = New System.Drawing.Size(444, 19)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents HighlightPainter1 As HighlightPainter
    Friend WithEvents TextBoxHinweise As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxNacht As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxAbend As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxMittag As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxFrueh As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxMedikament As System.Windows.Forms.TextBox

End Class
