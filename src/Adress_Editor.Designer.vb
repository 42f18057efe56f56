<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Adress_Editor
    Inherits System.Windows.Forms.UserControl

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Label3 As System.Windows.Forms.Label
        Dim TitelLabel As System.Windows.Forms.Label
        Dim Label1 As System.Windows.Forms.Label
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.BriefanredeComboBox = New System.Windows.Forms.ComboBox
        Me.OrtTextBox = New System.Windows.Forms.TextBox
        Me.PlzTextBox = New System.Windows.Forms.TextBox
        Me.StrasseTextBox = New System.Windows.Forms.TextBox
        Me.VornameTextBox = New System.Windows.Forms.TextBox
        Me.NachnameTextBox = New System.Windows.Forms.TextBox
        Me.TitelComboBox = New System.Windows.Forms.ComboBox
        Me.PanelGeschlecht = New System.Windows.Forms.Panel
        Me.RadioButtonUnpers = New System.Windows.Forms.RadioButton
        Me.RadioButtonWeibl = New System.Windows.Forms.RadioButton
        Me.RadioButtonMaennl = New System.Windows.Forms.RadioButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.FirmavoranCheckBox = New System.Windows.Forms.CheckBox
        Me.StellungTextBox = New System.Windows.Forms.TextBox
        Me.Firma1TextBox = New System.Windows.Forms.TextBox
        Me.FirmaTextBox = New System.Windows.Forms.TextBox
        Me.PanelKontakt = New System.Windows.Forms.Panel
        Me.GeburtstagValidatedDateTextBox = New Visite.ValidatedDateTextBox
        Me.ColorLabel1 = New Visite.ColorLabel
        Me.EintragsEditor1 = New Visite.EintragsEditor
        Me.ColorLabel2 = New Visite.ColorLabel
        Me.PanelAdressAnsicht = New System.Windows.Forms.Panel
        Me.ColorLabel3 = New Visite.ColorLabel
        Me.TextBoxAdressansicht = New System.Windows.Forms.TextBox
        Label3 = New System.Windows.Forms.Label
        TitelLabel = New System.Windows.Forms.Label
        Label1 = New System.Windows.Forms.Label
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.PanelGeschlecht.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PanelKontakt.SuspendLayout()
        Me.PanelAdressAnsicht.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Label1.AutoSize = True
        Label1.Location = New System.Drawing.Point(155, 109)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(28, 13)
        Label1.TabIndex = 68
        Label1.Text = "geb."
        Label1.Visible = False
        AddHandler Label1.Click, AddressOf Me.Label1_Click
        '
        'Label3
        '
        Label3.AutoSize = True
        Label3.Location = New System.Drawing.Point(7, 152)
        Label3.Name = "BriefanredeLabel"
        Label3.Size = New System.Drawing.Size(61, 13)
        Label3.TabIndex = 66
        Label3.Text = "Briefanrede"
        '
        'Label2
        '
        Dim Label2 As System.Windows.Forms.Label
        Label2 = New System.Windows.Forms.Label
        Label2.AutoSize = True
        Label2.Location = New System.Drawing.Point(7, 130)
        Label2.Name = "OrtLabel"
        Label2.Size = New System.Drawing.Size(21, 13)
        Label2.TabIndex = 63
        Label2.Text = "Ort"
        '
        'PlzLabel1
        '
        Dim PlzLabel1 As System.Windows.Forms.Label
        PlzLabel1 = New System.Windows.Forms.Label
        PlzLabel1.AutoSize = True
        PlzLabel1.Location = New System.Drawing.Point(7, 109)
        PlzLabel1.Name = "PlzLabel"
        PlzLabel1.Size = New System.Drawing.Size(27, 13)
        PlzLabel1.TabIndex = 62
        PlzLabel1.Text = "PLZ"
        '
        'StrasseLabel
        '
        Dim StrasseLabel As System.Windows.Forms.Label
        StrasseLabel = New System.Windows.Forms.Label
        StrasseLabel.AutoSize = True
        StrasseLabel.Location = New System.Drawing.Point(7, 88)
        StrasseLabel.Name = "StrasseLabel"
        StrasseLabel.Size = New System.Drawing.Size(42, 13)
        StrasseLabel.TabIndex = 60
        StrasseLabel.Text = "Strasse"
        '
        'VornameLabel
        '
        Dim VornameLabel As System.Windows.Forms.Label
        VornameLabel = New System.Windows.Forms.Label
        VornameLabel.AutoSize = True
        VornameLabel.Location = New System.Drawing.Point(7, 67)
        VornameLabel.Name = "VornameLabel"
        VornameLabel.Size = New System.Drawing.Size(49, 13)
        VornameLabel.TabIndex = 58
        VornameLabel.Text = "Vorname"
        '
        'NachnameLabel
        '
        Dim NachnameLabel As System.Windows.Forms.Label
        NachnameLabel = New System.Windows.Forms.Label
        NachnameLabel.AutoSize = True
        NachnameLabel.Location = New System.Drawing.Point(7, 46)
        NachnameLabel.Name = "NachnameLabel"
        NachnameLabel.Size = New System.Drawing.Size(59, 13)
        NachnameLabel.TabIndex = 56
        NachnameLabel.Text = "Nachname"
        '
        'TitelLabel
        '
        TitelLabel.AutoSize = True
        TitelLabel.Location = New System.Drawing.Point(7, 25)
        TitelLabel.Name = "TitelLabel"
        TitelLabel.Size = New System.Drawing.Size(27, 13)
        TitelLabel.TabIndex = 54
        TitelLabel.Text = "Titel"
        '
        'GeschlechtLabel
        '
        Dim GeschlechtLabel As System.Windows.Forms.Label
        GeschlechtLabel = New System.Windows.Forms.Label
        GeschlechtLabel.AutoSize = True
        GeschlechtLabel.Location = New System.Drawing.Point(7, 3)
        GeschlechtLabel.Name = "GeschlechtLabel"
        GeschlechtLabel.Size = New System.Drawing.Size(61, 13)
        GeschlechtLabel.TabIndex = 52
        GeschlechtLabel.Text = "Geschlecht"
        '
        'DienststellungLabel
        '
        Dim DienststellungLabel As System.Windows.Forms.Label
        DienststellungLabel = New System.Windows.Forms.Label
        DienststellungLabel.AutoSize = True
        DienststellungLabel.Location = New System.Drawing.Point(7, 49)
        DienststellungLabel.Name = "DienststellungLabel"
        DienststellungLabel.Size = New System.Drawing.Size(45, 13)
        DienststellungLabel.TabIndex = 49
        DienststellungLabel.Text = "Stellung"
        '
        'FirmaLabel
        '
        Dim FirmaLabel As System.Windows.Forms.Label
        FirmaLabel = New System.Windows.Forms.Label
        FirmaLabel.AutoSize = True
        FirmaLabel.Location = New System.Drawing.Point(7, 7)
        FirmaLabel.Name = "FirmaLabel"
        FirmaLabel.Size = New System.Drawing.Size(32, 13)
        FirmaLabel.TabIndex = 46
        FirmaLabel.Text = "Firma"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ColorLabel1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.PanelKontakt)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ColorLabel2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.PanelAdressAnsicht)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ColorLabel3)
        Me.SplitContainer1.Size = New System.Drawing.Size(490, 278)
        Me.SplitContainer1.SplitterDistance = 259
        Me.SplitContainer1.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.GeburtstagValidatedDateTextBox)
        Me.Panel2.Controls.Add(Label1)
        Me.Panel2.Controls.Add(Label3)
        Me.Panel2.Controls.Add(Me.BriefanredeComboBox)
        Me.Panel2.Controls.Add(Label2)
        Me.Panel2.Controls.Add(Me.OrtTextBox)
        Me.Panel2.Controls.Add(PlzLabel1)
        Me.Panel2.Controls.Add(Me.PlzTextBox)
        Me.Panel2.Controls.Add(StrasseLabel)
        Me.Panel2.Controls.Add(Me.StrasseTextBox)
        Me.Panel2.Controls.Add(VornameLabel)
        Me.Panel2.Controls.Add(Me.VornameTextBox)
        Me.Panel2.Controls.Add(NachnameLabel)
        Me.Panel2.Controls.Add(Me.NachnameTextBox)
        Me.Panel2.Controls.Add(TitelLabel)
        Me.Panel2.Controls.Add(Me.TitelComboBox)
        Me.Panel2.Controls.Add(Me.PanelGeschlecht)
        Me.Panel2.Controls.Add(GeschlechtLabel)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 101)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(259, 175)
        Me.Panel2.TabIndex = 70
        '
        'BriefanredeComboBox
        '
        Me.BriefanredeComboBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BriefanredeComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.BriefanredeComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.BriefanredeComboBox.Location = New System.Drawing.Point(77, 148)
        Me.BriefanredeComboBox.Name = "BriefanredeComboBox"
        Me.BriefanredeComboBox.Size = New System.Drawing.Size(175, 21)
        Me.BriefanredeComboBox.TabIndex = 15
        '
        'OrtTextBox
        '
        Me.OrtTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OrtTextBox.Location = New System.Drawing.Point(77, 127)
        Me.OrtTextBox.Name = "OrtTextBox"
        Me.OrtTextBox.Size = New System.Drawing.Size(175, 20)
        Me.OrtTextBox.TabIndex = 14
        '
        'PlzTextBox
        '
        Me.PlzTextBox.Location = New System.Drawing.Point(77, 106)
        Me.PlzTextBox.Name = "PlzTextBox"
        Me.PlzTextBox.Size = New System.Drawing.Size(72, 20)
        Me.PlzTextBox.TabIndex = 12
        '
        'StrasseTextBox
        '
        Me.StrasseTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StrasseTextBox.Location = New System.Drawing.Point(77, 85)
        Me.StrasseTextBox.Name = "StrasseTextBox"
        Me.StrasseTextBox.Size = New System.Drawing.Size(175, 20)
        Me.StrasseTextBox.TabIndex = 11
        '
        'VornameTextBox
        '
        Me.VornameTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VornameTextBox.Location = New System.Drawing.Point(77, 64)
        Me.VornameTextBox.Name = "VornameTextBox"
        Me.VornameTextBox.Size = New System.Drawing.Size(175, 20)
        Me.VornameTextBox.TabIndex = 10
        '
        'NachnameTextBox
        '
        Me.NachnameTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NachnameTextBox.Location = New System.Drawing.Point(77, 43)
        Me.NachnameTextBox.Name = "NachnameTextBox"
        Me.NachnameTextBox.Size = New System.Drawing.Size(175, 20)
        Me.NachnameTextBox.TabIndex = 9
        '
        'TitelComboBox
        '
        Me.TitelComboBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TitelComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.TitelComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TitelComboBox.FormattingEnabled = True
        Me.TitelComboBox.Location = New System.Drawing.Point(77, 21)
        Me.TitelComboBox.Name = "TitelComboBox"
        Me.TitelComboBox.Size = New System.Drawing.Size(175, 21)
        Me.TitelComboBox.TabIndex = 8
        '
        'PanelGeschlecht
        '
        Me.PanelGeschlecht.Controls.Add(Me.RadioButtonUnpers)
        Me.PanelGeschlecht.Controls.Add(Me.RadioButtonWeibl)
        Me.PanelGeschlecht.Controls.Add(Me.RadioButtonMaennl)
        Me.PanelGeschlecht.Location = New System.Drawing.Point(77, 1)
        Me.PanelGeschlecht.Name = "PanelGeschlecht"
        Me.PanelGeschlecht.Size = New System.Drawing.Size(182, 20)
        Me.PanelGeschlecht.TabIndex = 53
        '
        'RadioButtonUnpers
        '
        Me.RadioButtonUnpers.AutoSize = True
        Me.RadioButtonUnpers.Location = New System.Drawing.Point(119, 0)
        Me.RadioButtonUnpers.Name = "RadioButtonUnpers"
        Me.RadioButtonUnpers.Size = New System.Drawing.Size(60, 17)
        Me.RadioButtonUnpers.TabIndex = 7
        Me.RadioButtonUnpers.TabStop = True
        Me.RadioButtonUnpers.Text = "unpers."
        Me.RadioButtonUnpers.UseVisualStyleBackColor = True
        '
        'RadioButtonWeibl
        '
        Me.RadioButtonWeibl.AutoSize = True
        Me.RadioButtonWeibl.Location = New System.Drawing.Point(63, 0)
        Me.RadioButtonWeibl.Name = "RadioButtonWeibl"
        Me.RadioButtonWeibl.Size = New System.Drawing.Size(52, 17)
        Me.RadioButtonWeibl.TabIndex = 6
        Me.RadioButtonWeibl.TabStop = True
        Me.RadioButtonWeibl.Text = "weibl."
        Me.RadioButtonWeibl.UseVisualStyleBackColor = True
        '
        'RadioButtonMaennl
        '
        Me.RadioButtonMaennl.AutoSize = True
        Me.RadioButtonMaennl.Location = New System.Drawing.Point(3, 0)
        Me.RadioButtonMaennl.Name = "RadioButtonMaennl"
        Me.RadioButtonMaennl.Size = New System.Drawing.Size(56, 17)
        Me.RadioButtonMaennl.TabIndex = 5
        Me.RadioButtonMaennl.TabStop = True
        Me.RadioButtonMaennl.Text = "männl."
        Me.RadioButtonMaennl.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.FirmavoranCheckBox)
        Me.Panel1.Controls.Add(DienststellungLabel)
        Me.Panel1.Controls.Add(Me.StellungTextBox)
        Me.Panel1.Controls.Add(Me.Firma1TextBox)
        Me.Panel1.Controls.Add(FirmaLabel)
        Me.Panel1.Controls.Add(Me.FirmaTextBox)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(259, 85)
        Me.Panel1.TabIndex = 69
        '
        'FirmavoranCheckBox
        '
        Me.FirmavoranCheckBox.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.FirmavoranCheckBox.Location = New System.Drawing.Point(80, 67)
        Me.FirmavoranCheckBox.Name = "FirmavoranCheckBox"
        Me.FirmavoranCheckBox.Size = New System.Drawing.Size(112, 20)
        Me.FirmavoranCheckBox.TabIndex = 4
        Me.FirmavoranCheckBox.Text = "Firma voranstellen"
        '
        'StellungTextBox
        '
        Me.StellungTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StellungTextBox.Location = New System.Drawing.Point(77, 46)
        Me.StellungTextBox.Name = "StellungTextBox"
        Me.StellungTextBox.Size = New System.Drawing.Size(175, 20)
        Me.StellungTextBox.TabIndex = 3
        '
        'Firma1TextBox
        '
        Me.Firma1TextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Firma1TextBox.Location = New System.Drawing.Point(77, 25)
        Me.Firma1TextBox.Name = "Firma1TextBox"
        Me.Firma1TextBox.Size = New System.Drawing.Size(175, 20)
        Me.Firma1TextBox.TabIndex = 2
        '
        'FirmaTextBox
        '
        Me.FirmaTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FirmaTextBox.Location = New System.Drawing.Point(77, 4)
        Me.FirmaTextBox.Name = "FirmaTextBox"
        Me.FirmaTextBox.Size = New System.Drawing.Size(175, 20)
        Me.FirmaTextBox.TabIndex = 1
        '
        'PanelKontakt
        '
        Me.PanelKontakt.Controls.Add(Me.EintragsEditor1)
        Me.PanelKontakt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelKontakt.Location = New System.Drawing.Point(0, 132)
        Me.PanelKontakt.Name = "PanelKontakt"
        Me.PanelKontakt.Padding = New System.Windows.Forms.Padding(3)
        Me.PanelKontakt.Size = New System.Drawing.Size(227, 146)
        Me.PanelKontakt.TabIndex = 2
        '
        'GeburtstagValidatedDateTextBox
        '
        Me.GeburtstagValidatedDateTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GeburtstagValidatedDateTextBox.Location = New System.Drawing.Point(190, 106)
        Me.GeburtstagValidatedDateTextBox.Name = "GeburtstagValidatedDateTextBox"
        Me.GeburtstagValidatedDateTextBox.Size = New System.Drawing.Size(62, 20)
        Me.GeburtstagValidatedDateTextBox.TabIndex = 13
        Me.GeburtstagValidatedDateTextBox.Visible = False
        '
        'ColorLabel1
        '
        Me.ColorLabel1.BackColor = System.Drawing.Color.RoyalBlue
        Me.ColorLabel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ColorLabel1.ForeColor = System.Drawing.Color.White
        Me.ColorLabel1.Location = New System.Drawing.Point(0, 0)
        Me.ColorLabel1.Name = "ColorLabel1"
        Me.ColorLabel1.Size = New System.Drawing.Size(259, 16)
        Me.ColorLabel1.TabIndex = 0
        Me.ColorLabel1.Text = "Adressdaten"
        Me.ColorLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ColorLabel1.TextColor = System.Drawing.Color.White
        '
        'EintragsEditor1
        '
        Me.EintragsEditor1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EintragsEditor1.Location = New System.Drawing.Point(3, 3)
        Me.EintragsEditor1.Name = "EintragsEditor1"
        Me.EintragsEditor1.Padding = New System.Windows.Forms.Padding(1)
        Me.EintragsEditor1.Size = New System.Drawing.Size(221, 140)
        Me.EintragsEditor1.Source = Nothing
        Me.EintragsEditor1.TabIndex = 1
        '
        'ColorLabel2
        '
        Me.ColorLabel2.BackColor = System.Drawing.Color.RoyalBlue
        Me.ColorLabel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.ColorLabel2.ForeColor = System.Drawing.Color.White
        Me.ColorLabel2.Location = New System.Drawing.Point(0, 116)
        Me.ColorLabel2.Name = "ColorLabel2"
        Me.ColorLabel2.Size = New System.Drawing.Size(227, 16)
        Me.ColorLabel2.TabIndex = 1
        Me.ColorLabel2.Text = "Kontakt"
        Me.ColorLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ColorLabel2.TextColor = System.Drawing.Color.White
        '
        'PanelAdressAnsicht
        '
        Me.PanelAdressAnsicht.Controls.Add(Me.TextBoxAdressansicht)
        Me.PanelAdressAnsicht.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelAdressAnsicht.Location = New System.Drawing.Point(0, 16)
        Me.PanelAdressAnsicht.Name = "PanelAdressAnsicht"
        Me.PanelAdressAnsicht.Padding = New System.Windows.Forms.Padding(3)
        Me.PanelAdressAnsicht.Size = New System.Drawing.Size(227, 100)
        Me.PanelAdressAnsicht.TabIndex = 3
        '
        'ColorLabel3
        '
        Me.ColorLabel3.BackColor = System.Drawing.Color.RoyalBlue
        Me.ColorLabel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.ColorLabel3.ForeColor = System.Drawing.Color.White
        Me.ColorLabel3.Location = New System.Drawing.Point(0, 0)
        Me.ColorLabel3.Name = "ColorLabel3"
        Me.ColorLabel3.Size = New System.Drawing.Size(227, 16)
        Me.ColorLabel3.TabIndex = 2
        Me.ColorLabel3.Text = "Adressansicht"
        Me.ColorLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ColorLabel3.TextColor = System.Drawing.Color.White
        '
        'TextBoxAdressansicht
        '
        Me.TextBoxAdressansicht.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxAdressansicht.Location = New System.Drawing.Point(3, 3)
        Me.TextBoxAdressansicht.Multiline = True
        Me.TextBoxAdressansicht.Name = "TextBoxAdressansicht"
        Me.TextBoxAdressansicht.Size = New System.Drawing.Size(221, 94)
        Me.TextBoxAdressansicht.TabIndex = 0
        '
        'Adress_Editor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SplitContainer1)
        Me.MinimumSize = New System.Drawing.Size(490, 278)
        Me.Name = "Adress_Editor"
        Me.Size = New System.Drawing.Size(490, 278)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.PanelGeschlecht.ResumeLayout(False)
        Me.PanelGeschlecht.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.PanelKontakt.ResumeLayout(False)
        Me.PanelAdressAnsicht.ResumeLayout(False)
        Me.PanelAdressAnsicht.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents BriefanredeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents OrtTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PlzTextBox As System.Windows.Forms.TextBox
    Friend WithEvents StrasseTextBox As System.Windows.Forms.TextBox
    Friend WithEvents VornameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents NachnameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TitelComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents PanelGeschlecht As System.Windows.Forms.Panel
    Friend WithEvents RadioButtonUnpers As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonWeibl As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonMaennl As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents FirmavoranCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents StellungTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Firma1TextBox As System.Windows.Forms.TextBox
    Friend WithEvents FirmaTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ColorLabel1 As Visite.ColorLabel
    Friend WithEvents PanelKontakt As System.Windows.Forms.Panel
    Friend WithEvents ColorLabel2 As Visite.ColorLabel
    Friend WithEvents EintragsEditor1 As Visite.EintragsEditor
    Friend WithEvents GeburtstagValidatedDateTextBox As Visite.ValidatedDateTextBox
    Friend WithEvents PanelAdressAnsicht As System.Windows.Forms.Panel
    Friend WithEvents ColorLabel3 As Visite.ColorLabel
    Friend WithEvents TextBoxAdressansicht As System.Windows.Forms.TextBox

End Class
