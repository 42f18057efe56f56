<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_VisiteBearbeiten
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.ListViewVisitenAuswahl = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBoxVisitenBezeichnung = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.ListViewZimmerInVisite = New System.Windows.Forms.ListView
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ListViewAlleZimmer = New System.Windows.Forms.ListView
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.Label3 = New System.Windows.Forms.Label
        Me.PanelZimmerEditControls = New System.Windows.Forms.Panel
        Me.TextBoxZimmerBezeichnung = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.PanelAnzahlBetten = New System.Windows.Forms.Panel
        Me.NumericUpDownAnzahlBetten = New System.Windows.Forms.NumericUpDown
        Me.Label5 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ButtonMoveRight = New System.Windows.Forms.Button
        Me.ButtonMoveLeft = New System.Windows.Forms.Button
        Me.CommandPanelVisiten = New Visite.CommandPanel
        Me.ColorLabel1 = New Visite.ColorLabel
        Me.CommandPanelEnthalteneZimmer = New Visite.CommandPanel
        Me.ColorLabel3 = New Visite.ColorLabel
        Me.CommandPanelAlleZimmer = New Visite.CommandPanel
        Me.ColorLabel2 = New Visite.ColorLabel
        Me.OkAbortPanel1 = New Visite.OKAbortPanel
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.PanelZimmerEditControls.SuspendLayout()
        Me.PanelAnzahlBetten.SuspendLayout()
        CType(Me.NumericUpDownAnzahlBetten, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 407)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(621, 22)
        Me.StatusStrip1.TabIndex = 0
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.ListViewVisitenAuswahl)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CommandPanelVisiten)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TextBoxVisitenBezeichnung)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ColorLabel1)
        Me.SplitContainer1.Panel1.Padding = New System.Windows.Forms.Padding(3, 3, 0, 0)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Panel2.Padding = New System.Windows.Forms.Padding(0, 3, 3, 0)
        Me.SplitContainer1.Size = New System.Drawing.Size(621, 379)
        Me.SplitContainer1.SplitterDistance = 186
        Me.SplitContainer1.TabIndex = 1
        '
        'ListViewVisitenAuswahl
        '
        Me.ListViewVisitenAuswahl.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ListViewVisitenAuswahl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListViewVisitenAuswahl.FullRowSelect = True
        Me.ListViewVisitenAuswahl.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListViewVisitenAuswahl.HideSelection = False
        Me.ListViewVisitenAuswahl.Location = New System.Drawing.Point(3, 71)
        Me.ListViewVisitenAuswahl.MultiSelect = False
        Me.ListViewVisitenAuswahl.Name = "ListViewVisitenAuswahl"
        Me.ListViewVisitenAuswahl.Size = New System.Drawing.Size(183, 280)
        Me.ListViewVisitenAuswahl.TabIndex = 5
        Me.ListViewVisitenAuswahl.UseCompatibleStateImageBehavior = False
        Me.ListViewVisitenAuswahl.View = System.Windows.Forms.View.Details
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Location = New System.Drawing.Point(3, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(183, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Auswahl"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxVisitenBezeichnung
        '
        Me.TextBoxVisitenBezeichnung.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextBoxVisitenBezeichnung.Location = New System.Drawing.Point(3, 35)
        Me.TextBoxVisitenBezeichnung.Name = "TextBoxVisitenBezeichnung"
        Me.TextBoxVisitenBezeichnung.Size = New System.Drawing.Size(183, 20)
        Me.TextBoxVisitenBezeichnung.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Location = New System.Drawing.Point(3, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(183, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Bezeichnung"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 3)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.ListViewZimmerInVisite)
        Me.SplitContainer2.Panel1.Controls.Add(Me.CommandPanelEnthalteneZimmer)
        Me.SplitContainer2.Panel1.Controls.Add(Me.ColorLabel3)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.ListViewAlleZimmer)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Label3)
        Me.SplitContainer2.Panel2.Controls.Add(Me.PanelZimmerEditControls)
        Me.SplitContainer2.Panel2.Controls.Add(Me.CommandPanelAlleZimmer)
        Me.SplitContainer2.Panel2.Controls.Add(Me.ColorLabel2)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel1)
        Me.SplitContainer2.Size = New System.Drawing.Size(428, 376)
        Me.SplitContainer2.SplitterDistance = 218
        Me.SplitContainer2.TabIndex = 0
        '
        'ListViewZimmerInVisite
        '
        Me.ListViewZimmerInVisite.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2})
        Me.ListViewZimmerInVisite.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListViewZimmerInVisite.FullRowSelect = True
        Me.ListViewZimmerInVisite.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListViewZimmerInVisite.HideSelection = False
        Me.ListViewZimmerInVisite.Location = New System.Drawing.Point(0, 16)
        Me.ListViewZimmerInVisite.MultiSelect = False
        Me.ListViewZimmerInVisite.Name = "ListViewZimmerInVisite"
        Me.ListViewZimmerInVisite.Size = New System.Drawing.Size(218, 332)
        Me.ListViewZimmerInVisite.TabIndex = 7
        Me.ListViewZimmerInVisite.UseCompatibleStateImageBehavior = False
        Me.ListViewZimmerInVisite.View = System.Windows.Forms.View.Details
        '
        'ListViewAlleZimmer
        '
        Me.ListViewAlleZimmer.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3})
        Me.ListViewAlleZimmer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListViewAlleZimmer.FullRowSelect = True
        Me.ListViewAlleZimmer.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListViewAlleZimmer.HideSelection = False
        Me.ListViewAlleZimmer.Location = New System.Drawing.Point(28, 68)
        Me.ListViewAlleZimmer.MultiSelect = False
        Me.ListViewAlleZimmer.Name = "ListViewAlleZimmer"
        Me.ListViewAlleZimmer.Size = New System.Drawing.Size(178, 280)
        Me.ListViewAlleZimmer.TabIndex = 10
        Me.ListViewAlleZimmer.UseCompatibleStateImageBehavior = False
        Me.ListViewAlleZimmer.View = System.Windows.Forms.View.Details
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Location = New System.Drawing.Point(28, 52)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(178, 16)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Auswahl"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PanelZimmerEditControls
        '
        Me.PanelZimmerEditControls.Controls.Add(Me.TextBoxZimmerBezeichnung)
        Me.PanelZimmerEditControls.Controls.Add(Me.Label4)
        Me.PanelZimmerEditControls.Controls.Add(Me.PanelAnzahlBetten)
        Me.PanelZimmerEditControls.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelZimmerEditControls.Location = New System.Drawing.Point(28, 16)
        Me.PanelZimmerEditControls.Name = "PanelZimmerEditControls"
        Me.PanelZimmerEditControls.Size = New System.Drawing.Size(178, 36)
        Me.PanelZimmerEditControls.TabIndex = 11
        '
        'TextBoxZimmerBezeichnung
        '
        Me.TextBoxZimmerBezeichnung.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextBoxZimmerBezeichnung.Enabled = False
        Me.TextBoxZimmerBezeichnung.Location = New System.Drawing.Point(0, 16)
        Me.TextBoxZimmerBezeichnung.Name = "TextBoxZimmerBezeichnung"
        Me.TextBoxZimmerBezeichnung.Size = New System.Drawing.Size(98, 20)
        Me.TextBoxZimmerBezeichnung.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(98, 16)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Bezeichnung"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PanelAnzahlBetten
        '
        Me.PanelAnzahlBetten.Controls.Add(Me.NumericUpDownAnzahlBetten)
        Me.PanelAnzahlBetten.Controls.Add(Me.Label5)
        Me.PanelAnzahlBetten.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelAnzahlBetten.Location = New System.Drawing.Point(98, 0)
        Me.PanelAnzahlBetten.Name = "PanelAnzahlBetten"
        Me.PanelAnzahlBetten.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.PanelAnzahlBetten.Size = New System.Drawing.Size(80, 36)
        Me.PanelAnzahlBetten.TabIndex = 9
        '
        'NumericUpDownAnzahlBetten
        '
        Me.NumericUpDownAnzahlBetten.Dock = System.Windows.Forms.DockStyle.Top
        Me.NumericUpDownAnzahlBetten.Enabled = False
        Me.NumericUpDownAnzahlBetten.Location = New System.Drawing.Point(3, 16)
        Me.NumericUpDownAnzahlBetten.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDownAnzahlBetten.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownAnzahlBetten.Name = "NumericUpDownAnzahlBetten"
        Me.NumericUpDownAnzahlBetten.Size = New System.Drawing.Size(77, 20)
        Me.NumericUpDownAnzahlBetten.TabIndex = 9
        Me.NumericUpDownAnzahlBetten.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label5.Location = New System.Drawing.Point(3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 16)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Anzahl Betten"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ButtonMoveRight)
        Me.Panel1.Controls.Add(Me.ButtonMoveLeft)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(28, 376)
        Me.Panel1.TabIndex = 6
        '
        'ButtonMoveRight
        '
        Me.ButtonMoveRight.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonMoveRight.Enabled = False
        Me.ButtonMoveRight.Image = My.Resources.Resources.arrow_forward_16
        Me.ButtonMoveRight.Location = New System.Drawing.Point(2, 322)
        Me.ButtonMoveRight.Name = "ButtonMoveRight"
        Me.ButtonMoveRight.Size = New System.Drawing.Size(24, 24)
        Me.ButtonMoveRight.TabIndex = 4
        Me.ButtonMoveRight.UseVisualStyleBackColor = True
        '
        'ButtonMoveLeft
        '
        Me.ButtonMoveLeft.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonMoveLeft.Enabled = False
        Me.ButtonMoveLeft.Image = My.Resources.Resources.arrow_back_16
        Me.ButtonMoveLeft.Location = New System.Drawing.Point(2, 296)
        Me.ButtonMoveLeft.Name = "ButtonMoveLeft"
        Me.ButtonMoveLeft.Size = New System.Drawing.Size(24, 24)
        Me.ButtonMoveLeft.TabIndex = 3
        Me.ButtonMoveLeft.UseVisualStyleBackColor = True
        '
        'CommandPanelVisiten
        '
        Me.CommandPanelVisiten.AddDeleteVisible = True
        Me.CommandPanelVisiten.AddNewEnabled = True
        Me.CommandPanelVisiten.ButtonEditVisible = False
        Me.CommandPanelVisiten.ButtonsLeftRightVisible = False
        Me.CommandPanelVisiten.ButtonsUpDownVisible = True
        Me.CommandPanelVisiten.DeleteEnabled = False
        Me.CommandPanelVisiten.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.CommandPanelVisiten.EditEnabled = False
        Me.CommandPanelVisiten.Location = New System.Drawing.Point(3, 351)
        Me.CommandPanelVisiten.MoveDownEnabled = False
        Me.CommandPanelVisiten.MoveLeftEnabled = False
        Me.CommandPanelVisiten.MoveRightEnabled = False
        Me.CommandPanelVisiten.MoveUpEnabled = False
        Me.CommandPanelVisiten.Name = "CommandPanelVisiten"
        Me.CommandPanelVisiten.Size = New System.Drawing.Size(183, 28)
        Me.CommandPanelVisiten.TabIndex = 4
        '
        'ColorLabel1
        '
        Me.ColorLabel1.BackColor = System.Drawing.Color.RoyalBlue
        Me.ColorLabel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ColorLabel1.ForeColor = System.Drawing.Color.White
        Me.ColorLabel1.Location = New System.Drawing.Point(3, 3)
        Me.ColorLabel1.Name = "ColorLabel1"
        Me.ColorLabel1.Size = New System.Drawing.Size(183, 16)
        Me.ColorLabel1.TabIndex = 0
        Me.ColorLabel1.Text = "Aktuelle Visite"
        Me.ColorLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ColorLabel1.TextColor = System.Drawing.Color.White
        '
        'CommandPanelEnthalteneZimmer
        '
        Me.CommandPanelEnthalteneZimmer.AddDeleteVisible = False
        Me.CommandPanelEnthalteneZimmer.AddNewEnabled = True
        Me.CommandPanelEnthalteneZimmer.ButtonEditVisible = False
        Me.CommandPanelEnthalteneZimmer.ButtonsLeftRightVisible = False
        Me.CommandPanelEnthalteneZimmer.ButtonsUpDownVisible = True
        Me.CommandPanelEnthalteneZimmer.DeleteEnabled = False
        Me.CommandPanelEnthalteneZimmer.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.CommandPanelEnthalteneZimmer.EditEnabled = False
        Me.CommandPanelEnthalteneZimmer.Location = New System.Drawing.Point(0, 348)
        Me.CommandPanelEnthalteneZimmer.MoveDownEnabled = False
        Me.CommandPanelEnthalteneZimmer.MoveLeftEnabled = False
        Me.CommandPanelEnthalteneZimmer.MoveRightEnabled = False
        Me.CommandPanelEnthalteneZimmer.MoveUpEnabled = False
        Me.CommandPanelEnthalteneZimmer.Name = "CommandPanelEnthalteneZimmer"
        Me.CommandPanelEnthalteneZimmer.Size = New System.Drawing.Size(218, 28)
        Me.CommandPanelEnthalteneZimmer.TabIndex = 6
        '
        'ColorLabel3
        '
        Me.ColorLabel3.BackColor = System.Drawing.Color.RoyalBlue
        Me.ColorLabel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.ColorLabel3.ForeColor = System.Drawing.Color.White
        Me.ColorLabel3.Location = New System.Drawing.Point(0, 0)
        Me.ColorLabel3.Name = "ColorLabel3"
        Me.ColorLabel3.Size = New System.Drawing.Size(218, 16)
        Me.ColorLabel3.TabIndex = 2
        Me.ColorLabel3.Text = "in Visite enthalten"
        Me.ColorLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ColorLabel3.TextColor = System.Drawing.Color.White
        '
        'CommandPanelAlleZimmer
        '
        Me.CommandPanelAlleZimmer.AddDeleteVisible = True
        Me.CommandPanelAlleZimmer.AddNewEnabled = True
        Me.CommandPanelAlleZimmer.ButtonEditVisible = False
        Me.CommandPanelAlleZimmer.ButtonsLeftRightVisible = False
        Me.CommandPanelAlleZimmer.ButtonsUpDownVisible = False
        Me.CommandPanelAlleZimmer.DeleteEnabled = False
        Me.CommandPanelAlleZimmer.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.CommandPanelAlleZimmer.EditEnabled = False
        Me.CommandPanelAlleZimmer.Location = New System.Drawing.Point(28, 348)
        Me.CommandPanelAlleZimmer.MoveDownEnabled = False
        Me.CommandPanelAlleZimmer.MoveLeftEnabled = False
        Me.CommandPanelAlleZimmer.MoveRightEnabled = False
        Me.CommandPanelAlleZimmer.MoveUpEnabled = False
        Me.CommandPanelAlleZimmer.Name = "CommandPanelAlleZimmer"
        Me.CommandPanelAlleZimmer.Size = New System.Drawing.Size(178, 28)
        Me.CommandPanelAlleZimmer.TabIndex = 5
        '
        'ColorLabel2
        '
        Me.ColorLabel2.BackColor = System.Drawing.Color.RoyalBlue
        Me.ColorLabel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.ColorLabel2.ForeColor = System.Drawing.Color.White
        Me.ColorLabel2.Location = New System.Drawing.Point(28, 0)
        Me.ColorLabel2.Name = "ColorLabel2"
        Me.ColorLabel2.Size = New System.Drawing.Size(178, 16)
        Me.ColorLabel2.TabIndex = 1
        Me.ColorLabel2.Text = "Alle Zimmer"
        Me.ColorLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ColorLabel2.TextColor = System.Drawing.Color.White
        '
        'OkAbortPanel1
        '
        Me.OkAbortPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.OkAbortPanel1.Location = New System.Drawing.Point(0, 379)
        Me.OkAbortPanel1.Name = "OkAbortPanel1"
        Me.OkAbortPanel1.Size = New System.Drawing.Size(621, 28)
        Me.OkAbortPanel1.TabIndex = 0
        '
        'frm_VisiteBearbeiten
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(621, 429)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.OkAbortPanel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = My.Resources.Resources.HausbesuchDokument
        Me.Name = "frm_VisiteBearbeiten"
        Me.Text = "Visite bearbeiten"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.PanelZimmerEditControls.ResumeLayout(False)
        Me.PanelZimmerEditControls.PerformLayout()
        Me.PanelAnzahlBetten.ResumeLayout(False)
        CType(Me.NumericUpDownAnzahlBetten, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxVisitenBezeichnung As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ColorLabel1 As Visite.ColorLabel
    Friend WithEvents CommandPanelVisiten As Visite.CommandPanel
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents ColorLabel3 As Visite.ColorLabel
    Friend WithEvents ColorLabel2 As Visite.ColorLabel
    Friend WithEvents CommandPanelEnthalteneZimmer As Visite.CommandPanel
    Friend WithEvents CommandPanelAlleZimmer As Visite.CommandPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBoxZimmerBezeichnung As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ButtonMoveRight As System.Windows.Forms.Button
    Friend WithEvents ButtonMoveLeft As System.Windows.Forms.Button
    Friend WithEvents ListViewVisitenAuswahl As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListViewZimmerInVisite As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListViewAlleZimmer As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents OkAbortPanel1 As Visite.OKAbortPanel
    Friend WithEvents PanelZimmerEditControls As System.Windows.Forms.Panel
    Friend WithEvents PanelAnzahlBetten As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownAnzahlBetten As System.Windows.Forms.NumericUpDown
End Class
