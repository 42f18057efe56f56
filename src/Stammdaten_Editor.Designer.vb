<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Stammdaten_Editor
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim OrtLabel As System.Windows.Forms.Label
        Dim PlzLabel As System.Windows.Forms.Label
        Dim StrasseLabel As System.Windows.Forms.Label
        Dim VornameLabel As System.Windows.Forms.Label
        Dim NachnameLabel As System.Windows.Forms.Label
        Dim TitelLabel As System.Windows.Forms.Label
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.GroupBoxStammdaten = New System.Windows.Forms.GroupBox()
        Me.ValidatedDateTextBoxGeburtsdatum = New Visite.ValidatedDateTextBox()
        Me.OrtTextBox = New System.Windows.Forms.TextBox()
        Me.PlzTextBox = New System.Windows.Forms.TextBox()
        Me.StrasseTextBox = New System.Windows.Forms.TextBox()
        Me.VornameTextBox = New System.Windows.Forms.TextBox()
        Me.NachnameTextBox = New System.Windows.Forms.TextBox()
        Me.TitelComboBox = New System.Windows.Forms.ComboBox()
        Me.CheckBoxMaennlich = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBoxAE = New System.Windows.Forms.GroupBox()
        Me.ValidatedDateTextBoxVorgeseheneEntlassung = New Visite.ValidatedDateTextBox()
        Me.ValidatedDateTextBoxEntlassung = New Visite.ValidatedDateTextBox()
        Me.ValidatedDateTextBoxAufnahme = New Visite.ValidatedDateTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBoxKontakt = New System.Windows.Forms.GroupBox()
        Me.EintragsEditor1 = New Visite.EintragsEditor()
        OrtLabel = New System.Windows.Forms.Label()
        PlzLabel = New System.Windows.Forms.Label()
        StrasseLabel = New System.Windows.Forms.Label()
        VornameLabel = New System.Windows.Forms.Label()
        NachnameLabel = New System.Windows.Forms.Label()
        TitelLabel = New System.Windows.Forms.Label()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBoxStammdaten.SuspendLayout()
        Me.GroupBoxAE.SuspendLayout()
        Me.GroupBoxKontakt.SuspendLayout()
        Me.SuspendLayout()
        '
        'OrtLabel
        '
        OrtLabel.AutoSize = True
        OrtLabel.Location = New System.Drawing.Point(9, 155)
        OrtLabel.Name = "OrtLabel"
        OrtLabel.Size = New System.Drawing.Size(21, 13)
        OrtLabel.TabIndex = 75
        OrtLabel.Text = "Ort"
        '
        'PlzLabel
        '
        PlzLabel.AutoSize = True
        PlzLabel.Location = New System.Drawing.Point(9, 134)
        PlzLabel.Name = "PlzLabel"
        PlzLabel.Size = New System.Drawing.Size(27, 13)
        PlzLabel.TabIndex = 74
        PlzLabel.Text = "PLZ"
        '
        'StrasseLabel
        '
        StrasseLabel.AutoSize = True
        StrasseLabel.Location = New System.Drawing.Point(9, 113)
        StrasseLabel.Name = "StrasseLabel"
        StrasseLabel.Size = New System.Drawing.Size(42, 13)
        StrasseLabel.TabIndex = 72
        StrasseLabel.Text = "Strasse"
        '
        'VornameLabel
        '
        VornameLabel.AutoSize = True
        VornameLabel.Location = New System.Drawing.Point(9, 65)
        VornameLabel.Name = "VornameLabel"
        VornameLabel.Size = New System.Drawing.Size(49, 13)
        VornameLabel.TabIndex = 70
        VornameLabel.Text = "Vorname"
        '
        'NachnameLabel
        '
        NachnameLabel.AutoSize = True
        NachnameLabel.Location = New System.Drawing.Point(9, 44)
        NachnameLabel.Name = "NachnameLabel"
        NachnameLabel.Size = New System.Drawing.Size(59, 13)
        NachnameLabel.TabIndex = 68
        NachnameLabel.Text = "Nachname"
        '
        'TitelLabel
        '
        TitelLabel.AutoSize = True
        TitelLabel.Location = New System.Drawing.Point(9, 23)
        TitelLabel.Name = "TitelLabel"
        TitelLabel.Size = New System.Drawing.Size(27, 13)
        TitelLabel.TabIndex = 66
        TitelLabel.Text = "Titel"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBoxStammdaten)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBoxAE)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBoxKontakt)
        Me.SplitContainer1.Size = New System.Drawing.Size(492, 263)
        Me.SplitContainer1.SplitterDistance = 242
        Me.SplitContainer1.TabIndex = 0
        '
        'GroupBoxStammdaten
        '
        Me.GroupBoxStammdaten.Controls.Add(Me.ValidatedDateTextBoxGeburtsdatum)
        Me.GroupBoxStammdaten.Controls.Add(OrtLabel)
        Me.GroupBoxStammdaten.Controls.Add(Me.OrtTextBox)
        Me.GroupBoxStammdaten.Controls.Add(PlzLabel)
        Me.GroupBoxStammdaten.Controls.Add(Me.PlzTextBox)
        Me.GroupBoxStammdaten.Controls.Add(StrasseLabel)
        Me.GroupBoxStammdaten.Controls.Add(Me.StrasseTextBox)
        Me.GroupBoxStammdaten.Controls.Add(VornameLabel)
        Me.GroupBoxStammdaten.Controls.Add(Me.VornameTextBox)
        Me.GroupBoxStammdaten.Controls.Add(NachnameLabel)
        Me.GroupBoxStammdaten.Controls.Add(Me.NachnameTextBox)
        Me.GroupBoxStammdaten.Controls.Add(TitelLabel)
        Me.GroupBoxStammdaten.Controls.Add(Me.TitelComboBox)
        Me.GroupBoxStammdaten.Controls.Add(Me.CheckBoxMaennlich)
        Me.GroupBoxStammdaten.Controls.Add(Me.Label8)
        Me.GroupBoxStammdaten.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxStammdaten.Location = New System.Drawing.Point(0, 80)
        Me.GroupBoxStammdaten.Name = "GroupBoxStammdaten"
        Me.GroupBoxStammdaten.Size = New System.Drawing.Size(242, 183)
        Me.GroupBoxStammdaten.TabIndex = 1
        Me.GroupBoxStammdaten.TabStop = False
        Me.GroupBoxStammdaten.Text = "Stammdaten"
        '
        'ValidatedDateTextBoxGeburtsdatum
        '
        Me.ValidatedDateTextBoxGeburtsdatum.Location = New System.Drawing.Point(79, 83)
        Me.ValidatedDateTextBoxGeburtsdatum.Name = "ValidatedDateTextBoxGeburtsdatum"
        Me.ValidatedDateTextBoxGeburtsdatum.Size = New System.Drawing.Size(72, 20)
        Me.ValidatedDateTextBoxGeburtsdatum.TabIndex = 7
        '
        'OrtTextBox
        '
        Me.OrtTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OrtTextBox.Location = New System.Drawing.Point(79, 152)
        Me.OrtTextBox.Name = "OrtTextBox"
        Me.OrtTextBox.Size = New System.Drawing.Size(143, 20)
        Me.OrtTextBox.TabIndex = 11
        '
        'PlzTextBox
        '
        Me.PlzTextBox.Location = New System.Drawing.Point(79, 131)
        Me.PlzTextBox.Name = "PlzTextBox"
        Me.PlzTextBox.Size = New System.Drawing.Size(72, 20)
        Me.PlzTextBox.TabIndex = 10
        '
        'StrasseTextBox
        '
        Me.StrasseTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StrasseTextBox.Location = New System.Drawing.Point(79, 110)
        Me.StrasseTextBox.Name = "StrasseTextBox"
        Me.StrasseTextBox.Size = New System.Drawing.Size(143, 20)
        Me.StrasseTextBox.TabIndex = 9
        '
        'VornameTextBox
        '
        Me.VornameTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VornameTextBox.Location = New System.Drawing.Point(79, 62)
        Me.VornameTextBox.Name = "VornameTextBox"
        Me.VornameTextBox.Size = New System.Drawing.Size(143, 20)
        Me.VornameTextBox.TabIndex = 6
        '
        'NachnameTextBox
        '
        Me.NachnameTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NachnameTextBox.Location = New System.Drawing.Point(79, 41)
        Me.NachnameTextBox.Name = "NachnameTextBox"
        Me.NachnameTextBox.Size = New System.Drawing.Size(143, 20)
        Me.NachnameTextBox.TabIndex = 5
        '
        'TitelComboBox
        '
        Me.TitelComboBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TitelComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.TitelComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TitelComboBox.FormattingEnabled = True
        Me.TitelComboBox.Location = New System.Drawing.Point(79, 19)
        Me.TitelComboBox.Name = "TitelComboBox"
        Me.TitelComboBox.Size = New System.Drawing.Size(143, 21)
        Me.TitelComboBox.TabIndex = 4
        '
        'CheckBoxMaennlich
        '
        Me.CheckBoxMaennlich.AutoSize = True
        Me.CheckBoxMaennlich.Location = New System.Drawing.Point(160, 86)
        Me.CheckBoxMaennlich.Name = "CheckBoxMaennlich"
        Me.CheckBoxMaennlich.Size = New System.Drawing.Size(68, 17)
        Me.CheckBoxMaennlich.TabIndex = 8
        Me.CheckBoxMaennlich.Text = "männlich"
        Me.CheckBoxMaennlich.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(9, 86)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(28, 13)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "geb."
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 74)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(242, 6)
        Me.Panel1.TabIndex = 5
        '
        'GroupBoxAE
        '
        Me.GroupBoxAE.Controls.Add(Me.ValidatedDateTextBoxVorgeseheneEntlassung)
        Me.GroupBoxAE.Controls.Add(Me.ValidatedDateTextBoxEntlassung)
        Me.GroupBoxAE.Controls.Add(Me.ValidatedDateTextBoxAufnahme)
        Me.GroupBoxAE.Controls.Add(Me.Label5)
        Me.GroupBoxAE.Controls.Add(Me.Label4)
        Me.GroupBoxAE.Controls.Add(Me.Label1)
        Me.GroupBoxAE.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBoxAE.Location = New System.Drawing.Point(0, 0)
        Me.GroupBoxAE.Name = "GroupBoxAE"
        Me.GroupBoxAE.Size = New System.Drawing.Size(242, 74)
        Me.GroupBoxAE.TabIndex = 0
        Me.GroupBoxAE.TabStop = False
        Me.GroupBoxAE.Text = "A/E"
        '
        'ValidatedDateTextBoxVorgeseheneEntlassung
        '
        Me.ValidatedDateTextBoxVorgeseheneEntlassung.Location = New System.Drawing.Point(150, 40)
        Me.ValidatedDateTextBoxVorgeseheneEntlassung.Name = "ValidatedDateTextBoxVorgeseheneEntlassung"
        Me.ValidatedDateTextBoxVorgeseheneEntlassung.Size = New System.Drawing.Size(72, 20)
        Me.ValidatedDateTextBoxVorgeseheneEntlassung.TabIndex = 3
        '
        'ValidatedDateTextBoxEntlassung
        '
        Me.ValidatedDateTextBoxEntlassung.Location = New System.Drawing.Point(70, 40)
        Me.ValidatedDateTextBoxEntlassung.Name = "ValidatedDateTextBoxEntlassung"
        Me.ValidatedDateTextBoxEntlassung.Size = New System.Drawing.Size(72, 20)
        Me.ValidatedDateTextBoxEntlassung.TabIndex = 2
        '
        'ValidatedDateTextBoxAufnahme
        '
        Me.ValidatedDateTextBoxAufnahme.Location = New System.Drawing.Point(70, 19)
        Me.ValidatedDateTextBoxAufnahme.Name = "ValidatedDateTextBoxAufnahme"
        Me.ValidatedDateTextBoxAufnahme.Size = New System.Drawing.Size(72, 20)
        Me.ValidatedDateTextBoxAufnahme.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(147, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 30)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "vorgesehene Entlassung"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Entlassung"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Aufnahme"
        '
        'GroupBoxKontakt
        '
        Me.GroupBoxKontakt.Controls.Add(Me.EintragsEditor1)
        Me.GroupBoxKontakt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxKontakt.Location = New System.Drawing.Point(0, 0)
        Me.GroupBoxKontakt.Name = "GroupBoxKontakt"
        Me.GroupBoxKontakt.Size = New System.Drawing.Size(246, 263)
        Me.GroupBoxKontakt.TabIndex = 2
        Me.GroupBoxKontakt.TabStop = False
        Me.GroupBoxKontakt.Text = "Kontakt"
        '
        'EintragsEditor1
        '
        Me.EintragsEditor1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EintragsEditor1.Location = New System.Drawing.Point(3, 16)
        Me.EintragsEditor1.Name = "EintragsEditor1"
        Me.EintragsEditor1.Padding = New System.Windows.Forms.Padding(1)
        Me.EintragsEditor1.Size = New System.Drawing.Size(240, 244)
        Me.EintragsEditor1.TabIndex = 0
        '
        'Stammdaten_Editor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "Stammdaten_Editor"
        Me.Size = New System.Drawing.Size(492, 263)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBoxStammdaten.ResumeLayout(False)
        Me.GroupBoxStammdaten.PerformLayout()
        Me.GroupBoxAE.ResumeLayout(False)
        Me.GroupBoxAE.PerformLayout()
        Me.GroupBoxKontakt.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupBoxStammdaten As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxMaennlich As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents OrtTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PlzTextBox As System.Windows.Forms.TextBox
    Friend WithEvents StrasseTextBox As System.Windows.Forms.TextBox
    Friend WithEvents VornameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents NachnameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TitelComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ValidatedDateTextBoxGeburtsdatum As Visite.ValidatedDateTextBox
    Friend WithEvents GroupBoxAE As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxKontakt As System.Windows.Forms.GroupBox
    Friend WithEvents ValidatedDateTextBoxVorgeseheneEntlassung As Visite.ValidatedDateTextBox
    Friend WithEvents ValidatedDateTextBoxEntlassung As Visite.ValidatedDateTextBox
    Friend WithEvents ValidatedDateTextBoxAufnahme As Visite.ValidatedDateTextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents EintragsEditor1 As Visite.EintragsEditor

End Class
