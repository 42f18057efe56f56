<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Stammdaten_Bearbeiten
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
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.PanelContent = New System.Windows.Forms.Panel
        Me.GroupBoxAerzte = New System.Windows.Forms.GroupBox
        Me.ListViewAerzte = New System.Windows.Forms.ListView
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.CommandPanel1 = New Visite.CommandPanel
        Me.PanelDistance1 = New System.Windows.Forms.Panel
        Me.Stammdaten_Editor1 = New Visite.Stammdaten_Editor
        Me.OkAbortPanel1 = New Visite.OKAbortPanel
        Me.PanelContent.SuspendLayout()
        Me.GroupBoxAerzte.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 430)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(518, 22)
        Me.StatusStrip1.TabIndex = 0
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'PanelContent
        '
        Me.PanelContent.Controls.Add(Me.GroupBoxAerzte)
        Me.PanelContent.Controls.Add(Me.PanelDistance1)
        Me.PanelContent.Controls.Add(Me.Stammdaten_Editor1)
        Me.PanelContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelContent.Location = New System.Drawing.Point(0, 0)
        Me.PanelContent.Name = "PanelContent"
        Me.PanelContent.Padding = New System.Windows.Forms.Padding(6)
        Me.PanelContent.Size = New System.Drawing.Size(518, 402)
        Me.PanelContent.TabIndex = 2
        '
        'GroupBoxAerzte
        '
        Me.GroupBoxAerzte.Controls.Add(Me.ListViewAerzte)
        Me.GroupBoxAerzte.Controls.Add(Me.CommandPanel1)
        Me.GroupBoxAerzte.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxAerzte.Location = New System.Drawing.Point(6, 275)
        Me.GroupBoxAerzte.Name = "GroupBoxAerzte"
        Me.GroupBoxAerzte.Size = New System.Drawing.Size(506, 121)
        Me.GroupBoxAerzte.TabIndex = 2
        Me.GroupBoxAerzte.TabStop = False
        Me.GroupBoxAerzte.Text = "Ärzte"
        '
        'ListViewAerzte
        '
        Me.ListViewAerzte.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2})
        Me.ListViewAerzte.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListViewAerzte.FullRowSelect = True
        Me.ListViewAerzte.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListViewAerzte.HideSelection = False
        Me.ListViewAerzte.Location = New System.Drawing.Point(3, 16)
        Me.ListViewAerzte.MultiSelect = False
        Me.ListViewAerzte.Name = "ListViewAerzte"
        Me.ListViewAerzte.Size = New System.Drawing.Size(500, 74)
        Me.ListViewAerzte.TabIndex = 9
        Me.ListViewAerzte.UseCompatibleStateImageBehavior = False
        Me.ListViewAerzte.View = System.Windows.Forms.View.Details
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
        Me.CommandPanel1.Location = New System.Drawing.Point(3, 90)
        Me.CommandPanel1.MoveDownEnabled = False
        Me.CommandPanel1.MoveLeftEnabled = False
        Me.CommandPanel1.MoveRightEnabled = False
        Me.CommandPanel1.MoveUpEnabled = False
        Me.CommandPanel1.Name = "CommandPanel1"
        Me.CommandPanel1.Size = New System.Drawing.Size(500, 28)
        Me.CommandPanel1.TabIndex = 0
        '
        'PanelDistance1
        '
        Me.PanelDistance1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelDistance1.Location = New System.Drawing.Point(6, 269)
        Me.PanelDistance1.Name = "PanelDistance1"
        Me.PanelDistance1.Size = New System.Drawing.Size(506, 6)
        Me.PanelDistance1.TabIndex = 1
        '
        'Stammdaten_Editor1
        '
        Me.Stammdaten_Editor1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Stammdaten_Editor1.Location = New System.Drawing.Point(6, 6)
        Me.Stammdaten_Editor1.Name = "Stammdaten_Editor1"
        Me.Stammdaten_Editor1.Size = New System.Drawing.Size(506, 263)
        Me.Stammdaten_Editor1.TabIndex = 0
        '
        'OkAbortPanel1
        '
        Me.OkAbortPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.OkAbortPanel1.Location = New System.Drawing.Point(0, 402)
        Me.OkAbortPanel1.Name = "OkAbortPanel1"
        Me.OkAbortPanel1.Size = New System.Drawing.Size(518, 28)
        Me.OkAbortPanel1.TabIndex = 1
        '
        'frm_Stammdaten_Bearbeiten
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(518, 452)
        Me.Controls.Add(Me.PanelContent)
        Me.Controls.Add(Me.OkAbortPanel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = My.Resources.Resources.HausbesuchDokument
        Me.Name = "frm_Stammdaten_Bearbeiten"
        Me.Text = "Stammdaten bearbeiten"
        Me.PanelContent.ResumeLayout(False)
        Me.GroupBoxAerzte.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents OkAbortPanel1 As Visite.OKAbortPanel
    Friend WithEvents PanelContent As System.Windows.Forms.Panel
    Friend WithEvents Stammdaten_Editor1 As Visite.Stammdaten_Editor
    Friend WithEvents GroupBoxAerzte As System.Windows.Forms.GroupBox
    Friend WithEvents CommandPanel1 As CommandPanel
    Friend WithEvents PanelDistance1 As System.Windows.Forms.Panel
    Friend WithEvents ListViewAerzte As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
End Class
