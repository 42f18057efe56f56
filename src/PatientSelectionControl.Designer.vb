<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1726")> _
Partial Class PatientSelectionControl
    Inherits System.Windows.Forms.UserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PatientSelectionControl))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButtonStation = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButtonABisZ = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButtonEntlassen = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButtonAlle = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButtonSpezial = New System.Windows.Forms.ToolStripButton
        Me.PatientSelector1 = New Visite.PatientSelector
        Me.CommandPanel1 = New Visite.CommandPanel
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonStation, Me.ToolStripButtonABisZ, Me.ToolStripButtonEntlassen, Me.ToolStripButtonAlle, Me.ToolStripButtonSpezial})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(200, 25)
        Me.ToolStrip1.TabIndex = 5
        Me.ToolStrip1.Text = "ToolStrip2"
        '
        'ToolStripButtonStation
        '
        Me.ToolStripButtonStation.Checked = True
        Me.ToolStripButtonStation.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripButtonStation.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonStation.Image = CType(resources.GetObject("ToolStripButtonStation.Image"), System.Drawing.Image)
        Me.ToolStripButtonStation.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonStation.Name = "ToolStripButtonStation"
        Me.ToolStripButtonStation.Size = New System.Drawing.Size(45, 22)
        Me.ToolStripButtonStation.Text = "Station"
        '
        'ToolStripButtonABisZ
        '
        Me.ToolStripButtonABisZ.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonABisZ.Image = CType(resources.GetObject("ToolStripButtonABisZ.Image"), System.Drawing.Image)
        Me.ToolStripButtonABisZ.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonABisZ.Name = "ToolStripButtonABisZ"
        Me.ToolStripButtonABisZ.Size = New System.Drawing.Size(28, 22)
        Me.ToolStripButtonABisZ.Text = "A-Z"
        '
        'ToolStripButtonEntlassen
        '
        Me.ToolStripButtonEntlassen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonEntlassen.Image = CType(resources.GetObject("ToolStripButtonEntlassen.Image"), System.Drawing.Image)
        Me.ToolStripButtonEntlassen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonEntlassen.Name = "ToolStripButtonEntlassen"
        Me.ToolStripButtonEntlassen.Size = New System.Drawing.Size(57, 22)
        Me.ToolStripButtonEntlassen.Text = "Entlassen"
        '
        'ToolStripButtonAlle
        '
        Me.ToolStripButtonAlle.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonAlle.Image = CType(resources.GetObject("ToolStripButtonAlle.Image"), System.Drawing.Image)
        Me.ToolStripButtonAlle.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonAlle.Name = "ToolStripButtonAlle"
        Me.ToolStripButtonAlle.Size = New System.Drawing.Size(28, 22)
        Me.ToolStripButtonAlle.Text = "Alle"
        '
        'ToolStripButtonSpezial
        '
        Me.ToolStripButtonSpezial.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonSpezial.Image = CType(resources.GetObject("ToolStripButtonSpezial.Image"), System.Drawing.Image)
        Me.ToolStripButtonSpezial.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonSpezial.Name = "ToolStripButtonSpezial"
        Me.ToolStripButtonSpezial.Size = New System.Drawing.Size(38, 17)
        Me.ToolStripButtonSpezial.Text = "Spec."
        '
        'PatientSelector1
        '
        Me.PatientSelector1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PatientSelector1.ItemSource = Nothing
        Me.PatientSelector1.Location = New System.Drawing.Point(0, 25)
        Me.PatientSelector1.Name = "PatientSelector1"
        Me.PatientSelector1.SelectedItem = Nothing
        Me.PatientSelector1.Size = New System.Drawing.Size(200, 390)
        Me.PatientSelector1.TabIndex = 7
        Me.PatientSelector1.Text = "PatientSelector1"
        '
        'CommandPanel1
        '
        Me.CommandPanel1.AddDeleteVisible = True
        Me.CommandPanel1.AddNewEnabled = True
        Me.CommandPanel1.ButtonEditVisible = True
        Me.CommandPanel1.ButtonsLeftRightVisible = False
        Me.CommandPanel1.ButtonsUpDownVisible = True
        Me.CommandPanel1.DeleteEnabled = False
        Me.CommandPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.CommandPanel1.EditEnabled = False
        Me.CommandPanel1.Location = New System.Drawing.Point(0, 415)
        Me.CommandPanel1.MoveDownEnabled = False
        Me.CommandPanel1.MoveLeftEnabled = False
        Me.CommandPanel1.MoveRightEnabled = False
        Me.CommandPanel1.MoveUpEnabled = False
        Me.CommandPanel1.Name = "CommandPanel1"
        Me.CommandPanel1.Size = New System.Drawing.Size(200, 28)
        Me.CommandPanel1.TabIndex = 6
        '
        'PatientSelectionControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PatientSelector1)
        Me.Controls.Add(Me.CommandPanel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "PatientSelectionControl"
        Me.Size = New System.Drawing.Size(200, 443)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButtonStation As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonABisZ As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonEntlassen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonAlle As System.Windows.Forms.ToolStripButton
    Friend WithEvents CommandPanel1 As Visite.CommandPanel
    Friend WithEvents PatientSelector1 As Visite.PatientSelector
    Friend WithEvents ToolStripButtonSpezial As System.Windows.Forms.ToolStripButton

End Class
