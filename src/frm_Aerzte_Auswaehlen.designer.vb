<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Aerzte_Auswaehlen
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Aerzte_Auswaehlen))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.PanelLeft = New System.Windows.Forms.Panel
        Me.ListViewZugeordnete_Aerzte = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.ButtonDelete = New System.Windows.Forms.Button
        Me.PanelDistance1 = New System.Windows.Forms.Panel
        Me.TextBoxAdressansicht = New System.Windows.Forms.TextBox
        Me.PanelMid = New System.Windows.Forms.Panel
        Me.ButtonMoveLeft = New System.Windows.Forms.Button
        Me.PanelRight = New System.Windows.Forms.Panel
        Me.ListViewArztauswahl = New System.Windows.Forms.ListView
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PanelSuche = New System.Windows.Forms.Panel
        Me.TextBoxSuche = New System.Windows.Forms.TextBox
        Me.PanelButton = New System.Windows.Forms.Panel
        Me.ButtonSuche = New System.Windows.Forms.Button
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButtonExcelImport = New System.Windows.Forms.ToolStripButton
        Me.CommandPanel1 = New Visite.CommandPanel
        Me.ColorLabel3 = New Visite.ColorLabel
        Me.UpDownPanel1 = New Visite.UpDownPanel
        Me.ColorLabel2 = New Visite.ColorLabel
        Me.ColorLabelZugeordnet = New Visite.ColorLabel
        Me.OkAbortPanel1 = New Visite.OKAbortPanel
        Me.PanelLeft.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.PanelMid.SuspendLayout()
        Me.PanelRight.SuspendLayout()
        Me.PanelSuche.SuspendLayout()
        Me.PanelButton.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 303)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(456, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'PanelLeft
        '
        Me.PanelLeft.Controls.Add(Me.ListViewZugeordnete_Aerzte)
        Me.PanelLeft.Controls.Add(Me.Panel2)
        Me.PanelLeft.Controls.Add(Me.PanelDistance1)
        Me.PanelLeft.Controls.Add(Me.ColorLabel2)
        Me.PanelLeft.Controls.Add(Me.TextBoxAdressansicht)
        Me.PanelLeft.Controls.Add(Me.ColorLabelZugeordnet)
        Me.PanelLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelLeft.Location = New System.Drawing.Point(0, 25)
        Me.PanelLeft.Name = "PanelLeft"
        Me.PanelLeft.Padding = New System.Windows.Forms.Padding(6, 0, 0, 0)
        Me.PanelLeft.Size = New System.Drawing.Size(216, 250)
        Me.PanelLeft.TabIndex = 3
        '
        'ListViewZugeordnete_Aerzte
        '
        Me.ListViewZugeordnete_Aerzte.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ListViewZugeordnete_Aerzte.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListViewZugeordnete_Aerzte.FullRowSelect = True
        Me.ListViewZugeordnete_Aerzte.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListViewZugeordnete_Aerzte.HideSelection = False
        Me.ListViewZugeordnete_Aerzte.Location = New System.Drawing.Point(6, 16)
        Me.ListViewZugeordnete_Aerzte.MultiSelect = False
        Me.ListViewZugeordnete_Aerzte.Name = "ListViewZugeordnete_Aerzte"
        Me.ListViewZugeordnete_Aerzte.Size = New System.Drawing.Size(210, 79)
        Me.ListViewZugeordnete_Aerzte.SmallImageList = Me.ImageList1
        Me.ListViewZugeordnete_Aerzte.TabIndex = 7
        Me.ListViewZugeordnete_Aerzte.UseCompatibleStateImageBehavior = False
        Me.ListViewZugeordnete_Aerzte.View = System.Windows.Forms.View.Details
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(14, 14)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.UpDownPanel1)
        Me.Panel2.Controls.Add(Me.ButtonDelete)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(6, 95)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(210, 28)
        Me.Panel2.TabIndex = 9
        '
        'ButtonDelete
        '
        Me.ButtonDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonDelete.Enabled = False
        Me.ButtonDelete.Image = My.Resources.Resources.delete_16
        Me.ButtonDelete.Location = New System.Drawing.Point(179, 2)
        Me.ButtonDelete.Name = "ButtonDelete"
        Me.ButtonDelete.Size = New System.Drawing.Size(24, 24)
        Me.ButtonDelete.TabIndex = 4
        Me.ButtonDelete.UseVisualStyleBackColor = True
        '
        'PanelDistance1
        '
        Me.PanelDistance1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelDistance1.Location = New System.Drawing.Point(6, 123)
        Me.PanelDistance1.Name = "PanelDistance1"
        Me.PanelDistance1.Size = New System.Drawing.Size(210, 6)
        Me.PanelDistance1.TabIndex = 0
        '
        'TextBoxAdressansicht
        '
        Me.TextBoxAdressansicht.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TextBoxAdressansicht.Location = New System.Drawing.Point(6, 145)
        Me.TextBoxAdressansicht.Multiline = True
        Me.TextBoxAdressansicht.Name = "TextBoxAdressansicht"
        Me.TextBoxAdressansicht.Size = New System.Drawing.Size(210, 105)
        Me.TextBoxAdressansicht.TabIndex = 2
        '
        'PanelMid
        '
        Me.PanelMid.Controls.Add(Me.ButtonMoveLeft)
        Me.PanelMid.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelMid.Location = New System.Drawing.Point(216, 25)
        Me.PanelMid.Name = "PanelMid"
        Me.PanelMid.Size = New System.Drawing.Size(34, 250)
        Me.PanelMid.TabIndex = 4
        '
        'ButtonMoveLeft
        '
        Me.ButtonMoveLeft.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonMoveLeft.Enabled = False
        Me.ButtonMoveLeft.Image = My.Resources.Resources.arrow_back_16
        Me.ButtonMoveLeft.Location = New System.Drawing.Point(5, 39)
        Me.ButtonMoveLeft.Name = "ButtonMoveLeft"
        Me.ButtonMoveLeft.Size = New System.Drawing.Size(24, 24)
        Me.ButtonMoveLeft.TabIndex = 3
        Me.ButtonMoveLeft.UseVisualStyleBackColor = True
        '
        'PanelRight
        '
        Me.PanelRight.Controls.Add(Me.ListViewArztauswahl)
        Me.PanelRight.Controls.Add(Me.CommandPanel1)
        Me.PanelRight.Controls.Add(Me.Panel1)
        Me.PanelRight.Controls.Add(Me.PanelSuche)
        Me.PanelRight.Controls.Add(Me.ColorLabel3)
        Me.PanelRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelRight.Location = New System.Drawing.Point(250, 25)
        Me.PanelRight.Name = "PanelRight"
        Me.PanelRight.Padding = New System.Windows.Forms.Padding(0, 0, 6, 0)
        Me.PanelRight.Size = New System.Drawing.Size(206, 250)
        Me.PanelRight.TabIndex = 5
        '
        'ListViewArztauswahl
        '
        Me.ListViewArztauswahl.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2})
        Me.ListViewArztauswahl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListViewArztauswahl.FullRowSelect = True
        Me.ListViewArztauswahl.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListViewArztauswahl.HideSelection = False
        Me.ListViewArztauswahl.Location = New System.Drawing.Point(0, 42)
        Me.ListViewArztauswahl.MultiSelect = False
        Me.ListViewArztauswahl.Name = "ListViewArztauswahl"
        Me.ListViewArztauswahl.Size = New System.Drawing.Size(200, 180)
        Me.ListViewArztauswahl.SmallImageList = Me.ImageList1
        Me.ListViewArztauswahl.TabIndex = 8
        Me.ListViewArztauswahl.UseCompatibleStateImageBehavior = False
        Me.ListViewArztauswahl.View = System.Windows.Forms.View.Details
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 36)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(200, 6)
        Me.Panel1.TabIndex = 3
        '
        'PanelSuche
        '
        Me.PanelSuche.Controls.Add(Me.TextBoxSuche)
        Me.PanelSuche.Controls.Add(Me.PanelButton)
        Me.PanelSuche.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelSuche.Location = New System.Drawing.Point(0, 16)
        Me.PanelSuche.Name = "PanelSuche"
        Me.PanelSuche.Size = New System.Drawing.Size(200, 20)
        Me.PanelSuche.TabIndex = 2
        '
        'TextBoxSuche
        '
        Me.TextBoxSuche.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextBoxSuche.Location = New System.Drawing.Point(0, 0)
        Me.TextBoxSuche.Name = "TextBoxSuche"
        Me.TextBoxSuche.Size = New System.Drawing.Size(120, 20)
        Me.TextBoxSuche.TabIndex = 1
        '
        'PanelButton
        '
        Me.PanelButton.Controls.Add(Me.ButtonSuche)
        Me.PanelButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelButton.Location = New System.Drawing.Point(120, 0)
        Me.PanelButton.Name = "PanelButton"
        Me.PanelButton.Size = New System.Drawing.Size(80, 20)
        Me.PanelButton.TabIndex = 0
        '
        'ButtonSuche
        '
        Me.ButtonSuche.Dock = System.Windows.Forms.DockStyle.Right
        Me.ButtonSuche.Location = New System.Drawing.Point(1, 0)
        Me.ButtonSuche.Name = "ButtonSuche"
        Me.ButtonSuche.Size = New System.Drawing.Size(79, 20)
        Me.ButtonSuche.TabIndex = 0
        Me.ButtonSuche.Text = "Suchen"
        Me.ButtonSuche.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonExcelImport})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(456, 25)
        Me.ToolStrip1.TabIndex = 6
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButtonExcelImport
        '
        Me.ToolStripButtonExcelImport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonExcelImport.Image = CType(resources.GetObject("ToolStripButtonExcelImport.Image"), System.Drawing.Image)
        Me.ToolStripButtonExcelImport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonExcelImport.Name = "ToolStripButtonExcelImport"
        Me.ToolStripButtonExcelImport.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonExcelImport.Text = "Import"
        '
        'CommandPanel1
        '
        Me.CommandPanel1.AddDeleteVisible = True
        Me.CommandPanel1.AddNewEnabled = True
        Me.CommandPanel1.ButtonEditVisible = True
        Me.CommandPanel1.ButtonsLeftRightVisible = False
        Me.CommandPanel1.ButtonsUpDownVisible = False
        Me.CommandPanel1.DeleteEnabled = False
        Me.CommandPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.CommandPanel1.EditEnabled = False
        Me.CommandPanel1.Location = New System.Drawing.Point(0, 222)
        Me.CommandPanel1.MoveDownEnabled = False
        Me.CommandPanel1.MoveLeftEnabled = False
        Me.CommandPanel1.MoveRightEnabled = False
        Me.CommandPanel1.MoveUpEnabled = False
        Me.CommandPanel1.Name = "CommandPanel1"
        Me.CommandPanel1.Size = New System.Drawing.Size(200, 28)
        Me.CommandPanel1.TabIndex = 4
        '
        'ColorLabel3
        '
        Me.ColorLabel3.BackColor = System.Drawing.Color.RoyalBlue
        Me.ColorLabel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.ColorLabel3.ForeColor = System.Drawing.Color.White
        Me.ColorLabel3.Location = New System.Drawing.Point(0, 0)
        Me.ColorLabel3.Name = "ColorLabel3"
        Me.ColorLabel3.Size = New System.Drawing.Size(200, 16)
        Me.ColorLabel3.TabIndex = 1
        Me.ColorLabel3.Text = "Arztauswahl"
        Me.ColorLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ColorLabel3.TextColor = System.Drawing.Color.White
        '
        'UpDownPanel1
        '
        Me.UpDownPanel1.AlignLeft = True
        Me.UpDownPanel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.UpDownPanel1.Location = New System.Drawing.Point(0, 0)
        Me.UpDownPanel1.Name = "UpDownPanel1"
        Me.UpDownPanel1.Size = New System.Drawing.Size(57, 28)
        Me.UpDownPanel1.SortVisible = False
        Me.UpDownPanel1.TabIndex = 8
        '
        'ColorLabel2
        '
        Me.ColorLabel2.BackColor = System.Drawing.Color.RoyalBlue
        Me.ColorLabel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ColorLabel2.ForeColor = System.Drawing.Color.White
        Me.ColorLabel2.Location = New System.Drawing.Point(6, 129)
        Me.ColorLabel2.Name = "ColorLabel2"
        Me.ColorLabel2.Size = New System.Drawing.Size(210, 16)
        Me.ColorLabel2.TabIndex = 1
        Me.ColorLabel2.Text = "Adressansicht"
        Me.ColorLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ColorLabel2.TextColor = System.Drawing.Color.White
        '
        'ColorLabelZugeordnet
        '
        Me.ColorLabelZugeordnet.BackColor = System.Drawing.Color.RoyalBlue
        Me.ColorLabelZugeordnet.Dock = System.Windows.Forms.DockStyle.Top
        Me.ColorLabelZugeordnet.ForeColor = System.Drawing.Color.White
        Me.ColorLabelZugeordnet.Location = New System.Drawing.Point(6, 0)
        Me.ColorLabelZugeordnet.Name = "ColorLabelZugeordnet"
        Me.ColorLabelZugeordnet.Size = New System.Drawing.Size(210, 16)
        Me.ColorLabelZugeordnet.TabIndex = 0
        Me.ColorLabelZugeordnet.Text = "Zugeordnete Ärzte"
        Me.ColorLabelZugeordnet.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ColorLabelZugeordnet.TextColor = System.Drawing.Color.White
        '
        'OkAbortPanel1
        '
        Me.OkAbortPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.OkAbortPanel1.Location = New System.Drawing.Point(0, 275)
        Me.OkAbortPanel1.Name = "OkAbortPanel1"
        Me.OkAbortPanel1.Size = New System.Drawing.Size(456, 28)
        Me.OkAbortPanel1.TabIndex = 2
        '
        'frm_Aerzte_Auswaehlen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(456, 325)
        Me.Controls.Add(Me.PanelRight)
        Me.Controls.Add(Me.PanelMid)
        Me.Controls.Add(Me.PanelLeft)
        Me.Controls.Add(Me.OkAbortPanel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = My.Resources.Resources.HausbesuchDokument
        Me.MinimumSize = New System.Drawing.Size(464, 359)
        Me.Name = "frm_Aerzte_Auswaehlen"
        Me.Text = "Ärzte auswählen"
        Me.PanelLeft.ResumeLayout(False)
        Me.PanelLeft.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.PanelMid.ResumeLayout(False)
        Me.PanelRight.ResumeLayout(False)
        Me.PanelSuche.ResumeLayout(False)
        Me.PanelSuche.PerformLayout()
        Me.PanelButton.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents OkAbortPanel1 As Visite.OKAbortPanel
    Friend WithEvents PanelLeft As System.Windows.Forms.Panel
    Friend WithEvents PanelMid As System.Windows.Forms.Panel
    Friend WithEvents PanelRight As System.Windows.Forms.Panel
    Friend WithEvents ColorLabelZugeordnet As Visite.ColorLabel
    Friend WithEvents PanelDistance1 As System.Windows.Forms.Panel
    Friend WithEvents ListViewZugeordnete_Aerzte As System.Windows.Forms.ListView
    Friend WithEvents TextBoxAdressansicht As System.Windows.Forms.TextBox
    Friend WithEvents ColorLabel2 As Visite.ColorLabel
    Friend WithEvents PanelSuche As System.Windows.Forms.Panel
    Friend WithEvents ColorLabel3 As Visite.ColorLabel
    Friend WithEvents TextBoxSuche As System.Windows.Forms.TextBox
    Friend WithEvents PanelButton As System.Windows.Forms.Panel
    Friend WithEvents ButtonSuche As System.Windows.Forms.Button
    Friend WithEvents UpDownPanel1 As Visite.UpDownPanel
    Friend WithEvents CommandPanel1 As Visite.CommandPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ListViewArztauswahl As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ButtonDelete As System.Windows.Forms.Button
    Friend WithEvents ButtonMoveLeft As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButtonExcelImport As System.Windows.Forms.ToolStripButton
End Class
