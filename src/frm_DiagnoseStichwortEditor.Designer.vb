<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_DiagnoseStichwortEditor
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.OkAbortPanel1 = New Visite.OKAbortPanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ColorLabel1 = New Visite.ColorLabel
        Me.EintragsEditor1 = New Visite.EintragsEditor
        Me.Panel1.SuspendLayout()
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
        'OkAbortPanel1
        '
        Me.OkAbortPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.OkAbortPanel1.Location = New System.Drawing.Point(0, 323)
        Me.OkAbortPanel1.Name = "OkAbortPanel1"
        Me.OkAbortPanel1.Size = New System.Drawing.Size(508, 28)
        Me.OkAbortPanel1.TabIndex = 5
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.EintragsEditor1)
        Me.Panel1.Controls.Add(Me.ColorLabel1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(3)
        Me.Panel1.Size = New System.Drawing.Size(508, 323)
        Me.Panel1.TabIndex = 6
        '
        'ColorLabel1
        '
        Me.ColorLabel1.BackColor = System.Drawing.Color.RoyalBlue
        Me.ColorLabel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ColorLabel1.ForeColor = System.Drawing.Color.White
        Me.ColorLabel1.Location = New System.Drawing.Point(3, 3)
        Me.ColorLabel1.Name = "ColorLabel1"
        Me.ColorLabel1.Size = New System.Drawing.Size(502, 16)
        Me.ColorLabel1.TabIndex = 4
        Me.ColorLabel1.Text = "Diagnose-Stichworte"
        Me.ColorLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ColorLabel1.TextColor = System.Drawing.Color.White
        '
        'EintragsEditor1
        '
        Me.EintragsEditor1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EintragsEditor1.Location = New System.Drawing.Point(3, 19)
        Me.EintragsEditor1.Name = "EintragsEditor1"
        Me.EintragsEditor1.Padding = New System.Windows.Forms.Padding(1)
        Me.EintragsEditor1.Size = New System.Drawing.Size(502, 301)
        Me.EintragsEditor1.TabIndex = 5
        '
        'frm_DiagnoseStichwortEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(508, 373)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.OkAbortPanel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = Global.Visite.My.Resources.Resources.HausbesuchDokument
        Me.Name = "frm_DiagnoseStichwortEditor"
        Me.Text = "Diagnose-Stichworte editieren"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents OkAbortPanel1 As Visite.OKAbortPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents EintragsEditor1 As Visite.EintragsEditor
    Friend WithEvents ColorLabel1 As Visite.ColorLabel
End Class
