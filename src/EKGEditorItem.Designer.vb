<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EKGEditorItem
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
        Me.TextBoxDatum = New Visite.ValidatedDateTextBox
        Me.CheckBoxWichtig = New System.Windows.Forms.CheckBox
        Me.ButtonAufklappen = New System.Windows.Forms.Button
        Me.LabelKategorie = New System.Windows.Forms.Label
        Me.TextBoxDetails = New System.Windows.Forms.TextBox
        Me.PanelEinstellungen = New System.Windows.Forms.Panel
        Me.ComboBoxLagetyp = New System.Windows.Forms.ComboBox
        Me.NumericUpDownFrequenz = New System.Windows.Forms.NumericUpDown
        Me.LabelProMinute = New System.Windows.Forms.Label
        Me.CheckBoxArrhythmie = New System.Windows.Forms.CheckBox
        Me.CheckBoxSelbstBearbeitet = New System.Windows.Forms.CheckBox
        Me.PanelEinstellungen.SuspendLayout()
        CType(Me.NumericUpDownFrequenz, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'TextBoxDatum
        '
        Me.TextBoxDatum.Location = New System.Drawing.Point(22, -1)
        Me.TextBoxDatum.Name = "TextBoxDatum"
        Me.TextBoxDatum.Size = New System.Drawing.Size(80, 20)
        Me.TextBoxDatum.TabIndex = 14
        '
        'CheckBoxWichtig
        '
        Me.CheckBoxWichtig.AutoSize = True
        Me.CheckBoxWichtig.Location = New System.Drawing.Point(109, 3)
        Me.CheckBoxWichtig.Name = "CheckBoxWichtig"
        Me.CheckBoxWichtig.Size = New System.Drawing.Size(15, 14)
        Me.CheckBoxWichtig.TabIndex = 15
        Me.CheckBoxWichtig.UseVisualStyleBackColor = True
        '
        'ButtonAufklappen
        '
        Me.ButtonAufklappen.Location = New System.Drawing.Point(22, 18)
        Me.ButtonAufklappen.Name = "ButtonAufklappen"
        Me.ButtonAufklappen.Size = New System.Drawing.Size(20, 20)
        Me.ButtonAufklappen.TabIndex = 16
        Me.ButtonAufklappen.UseVisualStyleBackColor = True
        '
        'LabelKategorie
        '
        Me.LabelKategorie.AutoSize = True
        Me.LabelKategorie.Location = New System.Drawing.Point(46, 22)
        Me.LabelKategorie.Name = "LabelKategorie"
        Me.LabelKategorie.Size = New System.Drawing.Size(29, 13)
        Me.LabelKategorie.TabIndex = 18
        Me.LabelKategorie.Text = "EKG"
        '
        'TextBoxDetails
        '
        Me.TextBoxDetails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxDetails.Location = New System.Drawing.Point(134, -1)
        Me.TextBoxDetails.Multiline = True
        Me.TextBoxDetails.Name = "TextBoxDetails"
        Me.TextBoxDetails.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxDetails.Size = New System.Drawing.Size(311, 39)
        Me.TextBoxDetails.TabIndex = 17
        '
        'PanelEinstellungen
        '
        Me.PanelEinstellungen.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelEinstellungen.Controls.Add(Me.ComboBoxLagetyp)
        Me.PanelEinstellungen.Controls.Add(Me.NumericUpDownFrequenz)
        Me.PanelEinstellungen.Controls.Add(Me.LabelProMinute)
        Me.PanelEinstellungen.Controls.Add(Me.CheckBoxArrhythmie)
        Me.PanelEinstellungen.Controls.Add(Me.CheckBoxSelbstBearbeitet)
        Me.PanelEinstellungen.Location = New System.Drawing.Point(22, 39)
        Me.PanelEinstellungen.Name = "PanelEinstellungen"
        Me.PanelEinstellungen.Size = New System.Drawing.Size(422, 23)
        Me.PanelEinstellungen.TabIndex = 19
        '
        'ComboBoxLagetyp
        '
        Me.ComboBoxLagetyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxLagetyp.FormattingEnabled = True
        Me.ComboBoxLagetyp.Items.AddRange(New Object() {"Linkstyp", "Indifferenztyp", "Steiltyp", "Rechtstyp", "Sagittaltyp", "Überdrehter Rechtstyp", "Überdrehter Linkstyp"})
        Me.ComboBoxLagetyp.Location = New System.Drawing.Point(0, 0)
        Me.ComboBoxLagetyp.Name = "ComboBoxLagetyp"
        Me.ComboBoxLagetyp.Size = New System.Drawing.Size(130, 21)
        Me.ComboBoxLagetyp.TabIndex = 0
        '
        'NumericUpDownFrequenz
        '
        Me.NumericUpDownFrequenz.Location = New System.Drawing.Point(136, 0)
        Me.NumericUpDownFrequenz.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.NumericUpDownFrequenz.Name = "NumericUpDownFrequenz"
        Me.NumericUpDownFrequenz.Size = New System.Drawing.Size(46, 20)
        Me.NumericUpDownFrequenz.TabIndex = 1
        '
        'LabelProMinute
        '
        Me.LabelProMinute.AutoSize = True
        Me.LabelProMinute.Location = New System.Drawing.Point(184, 3)
        Me.LabelProMinute.Name = "LabelProMinute"
        Me.LabelProMinute.Size = New System.Drawing.Size(30, 13)
        Me.LabelProMinute.TabIndex = 2
        Me.LabelProMinute.Text = "/min."
        '
        'CheckBoxArrhythmie
        '
        Me.CheckBoxArrhythmie.AutoSize = True
        Me.CheckBoxArrhythmie.Location = New System.Drawing.Point(220, 2)
        Me.CheckBoxArrhythmie.Name = "CheckBoxArrhythmie"
        Me.CheckBoxArrhythmie.Size = New System.Drawing.Size(118, 17)
        Me.CheckBoxArrhythmie.TabIndex = 3
        Me.CheckBoxArrhythmie.Text = "absolute Arrhythmie"
        Me.CheckBoxArrhythmie.UseVisualStyleBackColor = True
        '
        'CheckBoxSelbstBearbeitet
        '
        Me.CheckBoxSelbstBearbeitet.AutoSize = True
        Me.CheckBoxSelbstBearbeitet.Location = New System.Drawing.Point(342, 2)
        Me.CheckBoxSelbstBearbeitet.Name = "CheckBoxSelbstBearbeitet"
        Me.CheckBoxSelbstBearbeitet.Size = New System.Drawing.Size(82, 17)
        Me.CheckBoxSelbstBearbeitet.TabIndex = 4
        Me.CheckBoxSelbstBearbeitet.Text = "eigener Text"
        Me.CheckBoxSelbstBearbeitet.UseVisualStyleBackColor = True
        '
        'EKGEditorItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TextBoxDatum)
        Me.Controls.Add(Me.CheckBoxWichtig)
        Me.Controls.Add(Me.ButtonAufklappen)
        Me.Controls.Add(Me.LabelKategorie)
        Me.Controls.Add(Me.TextBoxDetails)
        Me.Controls.Add(Me.PanelEinstellungen)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.HighlightPainter1)
        Me.Name = "EKGEditorItem"
        Me.Size = New System.Drawing.Size(444, 38)
        Me.PanelEinstellungen.ResumeLayout(False)
        Me.PanelEinstellungen.PerformLayout()
        CType(Me.NumericUpDownFrequenz, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents HighlightPainter1 As Visite.HighlightPainter
    Friend WithEvents TextBoxDatum As Visite.ValidatedDateTextBox
    Friend WithEvents CheckBoxWichtig As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonAufklappen As System.Windows.Forms.Button
    Friend WithEvents LabelKategorie As System.Windows.Forms.Label
    Friend WithEvents TextBoxDetails As System.Windows.Forms.TextBox
    Friend WithEvents PanelEinstellungen As System.Windows.Forms.Panel
    Friend WithEvents ComboBoxLagetyp As System.Windows.Forms.ComboBox
    Friend WithEvents NumericUpDownFrequenz As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelProMinute As System.Windows.Forms.Label
    Friend WithEvents CheckBoxArrhythmie As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxSelbstBearbeitet As System.Windows.Forms.CheckBox

End Class
