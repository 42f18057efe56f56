<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FonFaxEditorItem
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
        Me.HighlightPainter1 = New HighlightPainter
        Me.TextBoxNummer = New System.Windows.Forms.TextBox
        Me.ComboBoxBezeichnung = New System.Windows.Forms.ComboBox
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
        'TextBoxNummer
        '
        Me.TextBoxNummer.Location = New System.Drawing.Point(233, -1)
        Me.TextBoxNummer.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxNummer.Multiline = True
        Me.TextBoxNummer.Name = "TextBoxNummer"
        Me.TextBoxNummer.Size = New System.Drawing.Size(212, 21)
        Me.TextBoxNummer.TabIndex = 13
        '
        'ComboBoxBezeichnung
        '
        Me.ComboBoxBezeichnung.AutoCompleteCustomSource.AddRange(New String() {"Telefon", "Moblitelefon", "Fax", "Email", "Internet", "Telefon dienstlich", "Telefon privat", "Mobiltelefon dienstlich", "Mobiltelefon privat", "Fax dienstlich", "Fax privat", "Email dienstlich", "Email privat", "Internet dienstlich", "Internet privat"})
        Me.ComboBoxBezeichnung.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBoxBezeichnung.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBoxBezeichnung.FormattingEnabled = True
        Me.ComboBoxBezeichnung.Items.AddRange(New Object() {"Telefon", "Mobiltelefon", "Fax", "E-Mail", "Internetadresse", "Telefon privat", "Mobiltelefon privat", "Fax privat", "E-Mail privat", "Internetadresse privat", "Telefon dienstlich", "Mobiltelefon dienstlich", "Fax dienstlich", "E-Mail dienstlich", "Internetadresse dienstlich"})
        Me.ComboBoxBezeichnung.Location = New System.Drawing.Point(22, -1)
        Me.ComboBoxBezeichnung.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboBoxBezeichnung.Name = "ComboBoxBezeichnung"
        Me.ComboBoxBezeichnung.Size = New System.Drawing.Size(212, 21)
        Me.ComboBoxBezeichnung.TabIndex = 12
        '
        'FonFaxEditorItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TextBoxNummer)
        Me.Controls.Add(Me.ComboBoxBezeichnung)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.HighlightPainter1)
        Me.Name = "FonFaxEditorItem"
        Me.Size = New System.Drawing.Size(444, 20)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents HighlightPainter1 As Visite.HighlightPainter
    Friend WithEvents TextBoxNummer As System.Windows.Forms.TextBox
    Friend WithEvents ComboBoxBezeichnung As System.Windows.Forms.ComboBox

End Class
