<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_BefundStichwortEditor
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
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.ListBoxStichworte = New System.Windows.Forms.ListBox()
        Me.CommandPanel1 = New Visite.CommandPanel()
        Me.ColorLabel1 = New Visite.ColorLabel()
        Me.BefundStichwortEditor1 = New Visite.BefundStichwortEditor()
        Me.OkAbortPanel1 = New Visite.OKAbortPanel()
        Me.ColorLabel2 = New Visite.ColorLabel()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 351)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(508, 22)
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.ListBoxStichworte)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CommandPanel1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ColorLabel1)
        Me.SplitContainer1.Panel1.Padding = New System.Windows.Forms.Padding(3, 3, 0, 0)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.BefundStichwortEditor1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.OkAbortPanel1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ColorLabel2)
        Me.SplitContainer1.Panel2.Padding = New System.Windows.Forms.Padding(0, 3, 3, 0)
        Me.SplitContainer1.Size = New System.Drawing.Size(508, 351)
        Me.SplitContainer1.SplitterDistance = 169
        Me.SplitContainer1.TabIndex = 1
        '
        'ListBoxStichworte
        '
        Me.ListBoxStichworte.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBoxStichworte.FormattingEnabled = True
        Me.ListBoxStichworte.Location = New System.Drawing.Point(3, 19)
        Me.ListBoxStichworte.Name = "ListBoxStichworte"
        Me.ListBoxStichworte.Size = New System.Drawing.Size(166, 303)
        Me.ListBoxStichworte.TabIndex = 2
        '
        'CommandPanel1
        '
        Me.CommandPanel1.AddDeleteVisible = True
        Me.CommandPanel1.AddNewEnabled = True
        Me.CommandPanel1.ButtonEditVisible = False
        Me.CommandPanel1.ButtonsLeftRightVisible = False
        Me.CommandPanel1.ButtonsUpDownVisible = True
        Me.CommandPanel1.DeleteEnabled = False
        Me.CommandPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.CommandPanel1.EditEnabled = False
        Me.CommandPanel1.Location = New System.Drawing.Point(3, 323)
        Me.CommandPanel1.MoveDownEnabled = False
        Me.CommandPanel1.MoveLeftEnabled = False
        Me.CommandPanel1.MoveRightEnabled = False
        Me.CommandPanel1.MoveUpEnabled = False
        Me.CommandPanel1.Name = "CommandPanel1"
        Me.CommandPanel1.Size = New System.Drawing.Size(166, 28)
        Me.CommandPanel1.TabIndex = 6
        '
        'ColorLabel1
        '
        Me.ColorLabel1.BackColor = System.Drawing.Color.RoyalBlue
        Me.ColorLabel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ColorLabel1.ForeColor = System.Drawing.Color.White
        Me.ColorLabel1.Location = New System.Drawing.Point(3, 3)
        Me.ColorLabel1.Name = "ColorLabel1"
        Me.ColorLabel1.Size = New System.Drawing.Size(166, 16)
        Me.ColorLabel1.TabIndex = 3
        Me.ColorLabel1.Text = "Stichworte"
        Me.ColorLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ColorLabel1.TextColor = System.Drawing.Color.White
        '
        'BefundStichwortEditor1
        '
        Me.BefundStichwortEditor1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BefundStichwortEditor1.Enabled = False
        Me.BefundStichwortEditor1.Location = New System.Drawing.Point(0, 19)
        Me.BefundStichwortEditor1.Name = "BefundStichwortEditor1"
        Me.BefundStichwortEditor1.Size = New System.Drawing.Size(332, 304)
        Me.BefundStichwortEditor1.TabIndex = 6
        '
        'OkAbortPanel1
        '
        Me.OkAbortPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.OkAbortPanel1.Location = New System.Drawing.Point(0, 323)
        Me.OkAbortPanel1.Name = "OkAbortPanel1"
        Me.OkAbortPanel1.Size = New System.Drawing.Size(332, 28)
        Me.OkAbortPanel1.TabIndex = 5
        '
        'ColorLabel2
        '
        Me.ColorLabel2.BackColor = System.Drawing.Color.RoyalBlue
        Me.ColorLabel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.ColorLabel2.ForeColor = System.Drawing.Color.White
        Me.ColorLabel2.Location = New System.Drawing.Point(0, 3)
        Me.ColorLabel2.Name = "ColorLabel2"
        Me.ColorLabel2.Size = New System.Drawing.Size(332, 16)
        Me.ColorLabel2.TabIndex = 4
        Me.ColorLabel2.Text = "Details"
        Me.ColorLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ColorLabel2.TextColor = System.Drawing.Color.White
        '
        'frm_BefundStichwortEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(508, 373)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = My.Resources.Resources.HausbesuchDokument
        Me.Name = "frm_BefundStichwortEditor"
        Me.Text = "Befund-Stichworte editieren"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents ListBoxStichworte As System.Windows.Forms.ListBox
    Friend WithEvents ColorLabel1 As Visite.ColorLabel
    Friend WithEvents ColorLabel2 As Visite.ColorLabel
    Friend WithEvents OkAbortPanel1 As Visite.OKAbortPanel
    Friend WithEvents CommandPanel1 As Visite.CommandPanel
    Friend WithEvents BefundStichwortEditor1 As Visite.BefundStichwortEditor
End Class
