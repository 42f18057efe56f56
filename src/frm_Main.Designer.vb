<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Main
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang der Basisklasse, um Komponenten zu bereinigen.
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

    ' Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    ' Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    ' Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents PatientSelectionControl1 As Visite.PatientSelectionControl
    Friend WithEvents ColorLabel1 As Visite.ColorLabel
    Friend WithEvents ColorLabel2 As Visite.ColorLabel
    Friend WithEvents PatientEditor1 As Visite.PatientEditor
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButtonOptionen = New System.Windows.Forms.ToolStripDropDownButton()
        Me.VisiteÄndernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BefundVorschlägeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButtonDiagnoseVorschlaege = New System.Windows.Forms.ToolStripMenuItem()
        Me.BriefUnterschriftToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.PatientExportierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PatientImportierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.NeueBriefeExportierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.BeendenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButtonBriefe = New System.Windows.Forms.ToolStripDropDownButton()
        Me.NeuerKurzbriefToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NeuerBriefToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.BriefeBearbeitenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButtonDrucken = New System.Windows.Forms.ToolStripDropDownButton()
        Me.VisiteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PatientenlisteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AufgabenTippsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RöntgenListeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.DruckerEinrichtenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PatientSelectionControl1 = New Visite.PatientSelectionControl()
        Me.ColorLabel1 = New Visite.ColorLabel()
        Me.PatientEditor1 = New Visite.PatientEditor()
        Me.ColorLabel2 = New Visite.ColorLabel()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 498)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(816, 22)
        Me.StatusStrip1.TabIndex = 0
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 25)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.PatientSelectionControl1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ColorLabel1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.PatientEditor1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ColorLabel2)
        Me.SplitContainer1.Size = New System.Drawing.Size(816, 473)
        Me.SplitContainer1.SplitterDistance = 208
        Me.SplitContainer1.TabIndex = 1
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonOptionen, Me.ToolStripSeparator1, Me.ToolStripDropDownButtonBriefe, Me.ToolStripSeparator2, Me.ToolStripDropDownButtonDrucken})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(816, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButtonOptionen
        '
        Me.ToolStripButtonOptionen.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VisiteÄndernToolStripMenuItem, Me.BefundVorschlägeToolStripMenuItem, Me.ToolStripButtonDiagnoseVorschlaege, Me.BriefUnterschriftToolStripMenuItem, Me.ToolStripMenuItem1, Me.PatientExportierenToolStripMenuItem, Me.PatientImportierenToolStripMenuItem, Me.ToolStripMenuItem2, Me.NeueBriefeExportierenToolStripMenuItem, Me.ToolStripMenuItem5, Me.BeendenToolStripMenuItem})
        Me.ToolStripButtonOptionen.Image = Global.Visite.My.Resources.Resources.applications_16
        Me.ToolStripButtonOptionen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonOptionen.Name = "ToolStripButtonOptionen"
        Me.ToolStripButtonOptionen.Size = New System.Drawing.Size(80, 22)
        Me.ToolStripButtonOptionen.Text = "Optionen"
        '
        'VisiteÄndernToolStripMenuItem
        '
        Me.VisiteÄndernToolStripMenuItem.Image = Global.Visite.My.Resources.Resources.HomeHS
        Me.VisiteÄndernToolStripMenuItem.Name = "VisiteÄndernToolStripMenuItem"
        Me.VisiteÄndernToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.VisiteÄndernToolStripMenuItem.Text = "Visite ändern..."
        '
        'BefundVorschlägeToolStripMenuItem
        '
        Me.BefundVorschlägeToolStripMenuItem.Name = "BefundVorschlägeToolStripMenuItem"
        Me.BefundVorschlägeToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.BefundVorschlägeToolStripMenuItem.Text = "Befund-Vorschläge..."
        '
        'ToolStripButtonDiagnoseVorschlaege
        '
        Me.ToolStripButtonDiagnoseVorschlaege.Name = "ToolStripButtonDiagnoseVorschlaege"
        Me.ToolStripButtonDiagnoseVorschlaege.Size = New System.Drawing.Size(212, 22)
        Me.ToolStripButtonDiagnoseVorschlaege.Text = "Diagnose-Vorschläge..."
        '
        'BriefUnterschriftToolStripMenuItem
        '
        Me.BriefUnterschriftToolStripMenuItem.Image = Global.Visite.My.Resources.Resources.WordNeu16
        Me.BriefUnterschriftToolStripMenuItem.Name = "BriefUnterschriftToolStripMenuItem"
        Me.BriefUnterschriftToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.BriefUnterschriftToolStripMenuItem.Text = "Brief-Unterschrift..."
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(209, 6)
        '
        'PatientExportierenToolStripMenuItem
        '
        Me.PatientExportierenToolStripMenuItem.Name = "PatientExportierenToolStripMenuItem"
        Me.PatientExportierenToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.PatientExportierenToolStripMenuItem.Text = "Patient exportieren..."
        '
        'PatientImportierenToolStripMenuItem
        '
        Me.PatientImportierenToolStripMenuItem.Name = "PatientImportierenToolStripMenuItem"
        Me.PatientImportierenToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.PatientImportierenToolStripMenuItem.Text = "Patient importieren..."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(209, 6)
        '
        'NeueBriefeExportierenToolStripMenuItem
        '
        Me.NeueBriefeExportierenToolStripMenuItem.Image = Global.Visite.My.Resources.Resources.MoveToFolderHS
        Me.NeueBriefeExportierenToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.NeueBriefeExportierenToolStripMenuItem.Name = "NeueBriefeExportierenToolStripMenuItem"
        Me.NeueBriefeExportierenToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.NeueBriefeExportierenToolStripMenuItem.Text = "Neue Briefe exportieren..."
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(209, 6)
        '
        'BeendenToolStripMenuItem
        '
        Me.BeendenToolStripMenuItem.Name = "BeendenToolStripMenuItem"
        Me.BeendenToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.BeendenToolStripMenuItem.Text = "Beenden"
        '
        'ToolStripDropDownButtonBriefe
        '
        Me.ToolStripDropDownButtonBriefe.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NeuerKurzbriefToolStripMenuItem, Me.NeuerBriefToolStripMenuItem, Me.ToolStripMenuItem4, Me.BriefeBearbeitenToolStripMenuItem})
        Me.ToolStripDropDownButtonBriefe.Image = Global.Visite.My.Resources.Resources.WordNeu16
        Me.ToolStripDropDownButtonBriefe.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButtonBriefe.Name = "ToolStripDropDownButtonBriefe"
        Me.ToolStripDropDownButtonBriefe.Size = New System.Drawing.Size(64, 22)
        Me.ToolStripDropDownButtonBriefe.Text = "Briefe"
        '
        'NeuerKurzbriefToolStripMenuItem
        '
        Me.NeuerKurzbriefToolStripMenuItem.Image = Global.Visite.My.Resources.Resources.add_16
        Me.NeuerKurzbriefToolStripMenuItem.Name = "NeuerKurzbriefToolStripMenuItem"
        Me.NeuerKurzbriefToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.NeuerKurzbriefToolStripMenuItem.Text = "Neuer Kurzbrief..."
        '
        'NeuerBriefToolStripMenuItem
        '
        Me.NeuerBriefToolStripMenuItem.Name = "NeuerBriefToolStripMenuItem"
        Me.NeuerBriefToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.NeuerBriefToolStripMenuItem.Text = "Neuer Brief..."
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(177, 6)
        '
        'BriefeBearbeitenToolStripMenuItem
        '
        Me.BriefeBearbeitenToolStripMenuItem.Image = Global.Visite.My.Resources.Resources.applications_16
        Me.BriefeBearbeitenToolStripMenuItem.Name = "BriefeBearbeitenToolStripMenuItem"
        Me.BriefeBearbeitenToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.BriefeBearbeitenToolStripMenuItem.Text = "Briefe bearbeiten..."
        '
        'ToolStripDropDownButtonDrucken
        '
        Me.ToolStripDropDownButtonDrucken.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VisiteToolStripMenuItem, Me.PatientenlisteToolStripMenuItem, Me.AufgabenTippsToolStripMenuItem, Me.RöntgenListeToolStripMenuItem, Me.ToolStripMenuItem3, Me.DruckerEinrichtenToolStripMenuItem1})
        Me.ToolStripDropDownButtonDrucken.Image = Global.Visite.My.Resources.Resources.PrintHS
        Me.ToolStripDropDownButtonDrucken.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButtonDrucken.Name = "ToolStripDropDownButtonDrucken"
        Me.ToolStripDropDownButtonDrucken.Size = New System.Drawing.Size(75, 22)
        Me.ToolStripDropDownButtonDrucken.Text = "Drucken"
        '
        'VisiteToolStripMenuItem
        '
        Me.VisiteToolStripMenuItem.Image = Global.Visite.My.Resources.Resources.PrintPreviewHS
        Me.VisiteToolStripMenuItem.Name = "VisiteToolStripMenuItem"
        Me.VisiteToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.VisiteToolStripMenuItem.Text = "Visite"
        '
        'PatientenlisteToolStripMenuItem
        '
        Me.PatientenlisteToolStripMenuItem.Image = Global.Visite.My.Resources.Resources.PrintPreviewHS
        Me.PatientenlisteToolStripMenuItem.Name = "PatientenlisteToolStripMenuItem"
        Me.PatientenlisteToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.PatientenlisteToolStripMenuItem.Text = "Patientenliste"
        '
        'AufgabenTippsToolStripMenuItem
        '
        Me.AufgabenTippsToolStripMenuItem.Name = "AufgabenTippsToolStripMenuItem"
        Me.AufgabenTippsToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.AufgabenTippsToolStripMenuItem.Text = "Aufgaben/Tipps"
        '
        'RöntgenListeToolStripMenuItem
        '
        Me.RöntgenListeToolStripMenuItem.Name = "RöntgenListeToolStripMenuItem"
        Me.RöntgenListeToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.RöntgenListeToolStripMenuItem.Text = "Röntgen-Liste"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(169, 6)
        '
        'DruckerEinrichtenToolStripMenuItem1
        '
        Me.DruckerEinrichtenToolStripMenuItem1.Image = Global.Visite.My.Resources.Resources.PrintSetupHS
        Me.DruckerEinrichtenToolStripMenuItem1.Name = "DruckerEinrichtenToolStripMenuItem1"
        Me.DruckerEinrichtenToolStripMenuItem1.Size = New System.Drawing.Size(172, 22)
        Me.DruckerEinrichtenToolStripMenuItem1.Text = "Drucker einrichten"
        '
        'PatientSelectionControl1
        '
        Me.PatientSelectionControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PatientSelectionControl1.Location = New System.Drawing.Point(0, 16)
        Me.PatientSelectionControl1.Name = "PatientSelectionControl1"
        Me.PatientSelectionControl1.Size = New System.Drawing.Size(208, 457)
        Me.PatientSelectionControl1.TabIndex = 0
        '
        'ColorLabel1
        '
        Me.ColorLabel1.BackColor = System.Drawing.Color.RoyalBlue
        Me.ColorLabel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ColorLabel1.ForeColor = System.Drawing.Color.White
        Me.ColorLabel1.Location = New System.Drawing.Point(0, 0)
        Me.ColorLabel1.Name = "ColorLabel1"
        Me.ColorLabel1.Size = New System.Drawing.Size(208, 16)
        Me.ColorLabel1.TabIndex = 0
        Me.ColorLabel1.Text = "Patienten"
        Me.ColorLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ColorLabel1.TextColor = System.Drawing.Color.White
        '
        'PatientEditor1
        '
        Me.PatientEditor1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PatientEditor1.Location = New System.Drawing.Point(0, 16)
        Me.PatientEditor1.Name = "PatientEditor1"
        Me.PatientEditor1.Size = New System.Drawing.Size(604, 457)
        Me.PatientEditor1.TabIndex = 2
        '
        'ColorLabel2
        '
        Me.ColorLabel2.BackColor = System.Drawing.Color.RoyalBlue
        Me.ColorLabel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.ColorLabel2.ForeColor = System.Drawing.Color.White
        Me.ColorLabel2.Location = New System.Drawing.Point(0, 0)
        Me.ColorLabel2.Name = "ColorLabel2"
        Me.ColorLabel2.Size = New System.Drawing.Size(604, 16)
        Me.ColorLabel2.TabIndex = 1
        Me.ColorLabel2.Text = "Details"
        Me.ColorLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ColorLabel2.TextColor = System.Drawing.Color.White
        '
        'frm_Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(816, 520)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = Global.Visite.My.Resources.Resources.HausbesuchDokument
        Me.MinimumSize = New System.Drawing.Size(691, 472)
        Me.Name = "frm_Main"
        Me.Text = "Visite"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStripButtonOptionen As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents VisiteÄndernToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BefundVorschlägeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButtonDiagnoseVorschlaege As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BriefUnterschriftToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PatientExportierenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PatientImportierenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BeendenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents ToolStripDropDownButtonDrucken As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents VisiteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PatientenlisteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AufgabenTippsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RöntgenListeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DruckerEinrichtenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDropDownButtonBriefe As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents NeuerKurzbriefToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NeuerBriefToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BriefeBearbeitenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NeueBriefeExportierenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
End Class
