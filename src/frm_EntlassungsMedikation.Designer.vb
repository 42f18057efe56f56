<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_EntlassungsMedikation
    Inherits System.Windows.Forms.Form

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
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.OkAbortPanel1 = New Visite.OKAbortPanel()
        Me.EintragsEditor1 = New Visite.EintragsEditor()
        Me.PanelContent = New System.Windows.Forms.Panel()
        Me.ColorLabel2 = New Visite.ColorLabel()
        Me.PanelPatientendaten = New System.Windows.Forms.Panel()
        Me.LabelPatient = New System.Windows.Forms.Label()
        Me.ValidatedDateTextBoxEntlassung = New Visite.ValidatedDateTextBox()
        Me.ValidatedDateTextBoxAufnahme = New Visite.ValidatedDateTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ColorLabel1 = New Visite.ColorLabel()
        Me.PanelContent.SuspendLayout()
        Me.PanelPatientendaten.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 304)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(451, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'OkAbortPanel1
        '
        Me.OkAbortPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.OkAbortPanel1.Location = New System.Drawing.Point(0, 276)
        Me.OkAbortPanel1.Name = "OkAbortPanel1"
        Me.OkAbortPanel1.Size = New System.Drawing.Size(451, 28)
        Me.OkAbortPanel1.TabIndex = 6
        '
        'EintragsEditor1
        '
        Me.EintragsEditor1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EintragsEditor1.Location = New System.Drawing.Point(3, 83)
        Me.EintragsEditor1.Name = "EintragsEditor1"
        Me.EintragsEditor1.Padding = New System.Windows.Forms.Padding(1)
        Me.EintragsEditor1.Size = New System.Drawing.Size(445, 190)
        Me.EintragsEditor1.Source = Nothing
        Me.EintragsEditor1.TabIndex = 7
        '
        'PanelContent
        '
        Me.PanelContent.Controls.Add(Me.EintragsEditor1)
        Me.PanelContent.Controls.Add(Me.ColorLabel2)
        Me.PanelContent.Controls.Add(Me.PanelPatientendaten)
        Me.PanelContent.Controls.Add(Me.ColorLabel1)
        Me.PanelContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelContent.Location = New System.Drawing.Point(0, 0)
        Me.PanelContent.Name = "PanelContent"
        Me.PanelContent.Padding = New System.Windows.Forms.Padding(3)
        Me.PanelContent.Size = New System.Drawing.Size(451, 276)
        Me.PanelContent.TabIndex = 8
        '
        'ColorLabel2
        '
        Me.ColorLabel2.BackColor = System.Drawing.Color.RoyalBlue
        Me.ColorLabel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.ColorLabel2.ForeColor = System.Drawing.Color.White
        Me.ColorLabel2.Location = New System.Drawing.Point(3, 67)
        Me.ColorLabel2.Name = "ColorLabel2"
        Me.ColorLabel2.Size = New System.Drawing.Size(445, 16)
        Me.ColorLabel2.TabIndex = 9
        Me.ColorLabel2.Text = "Medikation"
        Me.ColorLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ColorLabel2.TextColor = System.Drawing.Color.White
        '
        'PanelPatientendaten
        '
        Me.PanelPatientendaten.Controls.Add(Me.LabelPatient)
        Me.PanelPatientendaten.Controls.Add(Me.ValidatedDateTextBoxEntlassung)
        Me.PanelPatientendaten.Controls.Add(Me.ValidatedDateTextBoxAufnahme)
        Me.PanelPatientendaten.Controls.Add(Me.Label4)
        Me.PanelPatientendaten.Controls.Add(Me.Label1)
        Me.PanelPatientendaten.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelPatientendaten.Location = New System.Drawing.Point(3, 19)
        Me.PanelPatientendaten.Name = "PanelPatientendaten"
        Me.PanelPatientendaten.Size = New System.Drawing.Size(445, 48)
        Me.PanelPatientendaten.TabIndex = 8
        '
        'LabelPatient
        '
        Me.LabelPatient.AutoSize = True
        Me.LabelPatient.Location = New System.Drawing.Point(10, 4)
        Me.LabelPatient.Name = "LabelPatient"
        Me.LabelPatient.Size = New System.Drawing.Size(39, 13)
        Me.LabelPatient.TabIndex = 7
        Me.LabelPatient.Text = "Label2"
        '
        'ValidatedDateTextBoxEntlassung
        '
        Me.ValidatedDateTextBoxEntlassung.Location = New System.Drawing.Point(216, 20)
        Me.ValidatedDateTextBoxEntlassung.Name = "ValidatedDateTextBoxEntlassung"
        Me.ValidatedDateTextBoxEntlassung.Size = New System.Drawing.Size(72, 20)
        Me.ValidatedDateTextBoxEntlassung.TabIndex = 5
        '
        'ValidatedDateTextBoxAufnahme
        '
        Me.ValidatedDateTextBoxAufnahme.Location = New System.Drawing.Point(71, 20)
        Me.ValidatedDateTextBoxAufnahme.Name = "ValidatedDateTextBoxAufnahme"
        Me.ValidatedDateTextBoxAufnahme.Size = New System.Drawing.Size(72, 20)
        Me.ValidatedDateTextBoxAufnahme.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(155, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Entlassung"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Aufnahme"
        '
        'ColorLabel1
        '
        Me.ColorLabel1.BackColor = System.Drawing.Color.RoyalBlue
        Me.ColorLabel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ColorLabel1.ForeColor = System.Drawing.Color.White
        Me.ColorLabel1.Location = New System.Drawing.Point(3, 3)
        Me.ColorLabel1.Name = "ColorLabel1"
        Me.ColorLabel1.Size = New System.Drawing.Size(445, 16)
        Me.ColorLabel1.TabIndex = 5
        Me.ColorLabel1.Text = "Patientendaten"
        Me.ColorLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ColorLabel1.TextColor = System.Drawing.Color.White
        '
        'frm_EntlassungsMedikation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(451, 326)
        Me.Controls.Add(Me.PanelContent)
        Me.Controls.Add(Me.OkAbortPanel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = Global.Visite.My.Resources.Resources.HausbesuchDokument
        Me.Name = "frm_EntlassungsMedikation"
        Me.Text = "Entlassungsbrief schreiben"
        Me.PanelContent.ResumeLayout(False)
        Me.PanelPatientendaten.ResumeLayout(False)
        Me.PanelPatientendaten.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents OkAbortPanel1 As Visite.OKAbortPanel
    Friend WithEvents EintragsEditor1 As Visite.EintragsEditor
    Friend WithEvents PanelContent As System.Windows.Forms.Panel
    Friend WithEvents ColorLabel1 As Visite.ColorLabel
    Friend WithEvents ColorLabel2 As Visite.ColorLabel
    Friend WithEvents PanelPatientendaten As System.Windows.Forms.Panel
    Friend WithEvents LabelPatient As System.Windows.Forms.Label
    Friend WithEvents ValidatedDateTextBoxEntlassung As Visite.ValidatedDateTextBox
    Friend WithEvents ValidatedDateTextBoxAufnahme As Visite.ValidatedDateTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
