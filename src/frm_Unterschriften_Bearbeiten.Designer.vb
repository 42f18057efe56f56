<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Unterschriften_Bearbeiten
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
        Me.OkAbortPanel1 = New Visite.OKAbortPanel
        Me.ColorLabel1 = New Visite.ColorLabel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.EintragsEditor1 = New Visite.EintragsEditor
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 271)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(430, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'OkAbortPanel1
        '
        Me.OkAbortPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.OkAbortPanel1.Location = New System.Drawing.Point(0, 243)
        Me.OkAbortPanel1.Name = "OkAbortPanel1"
        Me.OkAbortPanel1.Size = New System.Drawing.Size(430, 28)
        Me.OkAbortPanel1.TabIndex = 2
        '
        'ColorLabel1
        '
        Me.ColorLabel1.BackColor = System.Drawing.Color.RoyalBlue
        Me.ColorLabel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ColorLabel1.ForeColor = System.Drawing.Color.White
        Me.ColorLabel1.Location = New System.Drawing.Point(0, 0)
        Me.ColorLabel1.Name = "ColorLabel1"
        Me.ColorLabel1.Size = New System.Drawing.Size(430, 16)
        Me.ColorLabel1.TabIndex = 3
        Me.ColorLabel1.Text = "Vorhandene Unterschriften"
        Me.ColorLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ColorLabel1.TextColor = System.Drawing.Color.White
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.EintragsEditor1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(3)
        Me.Panel1.Size = New System.Drawing.Size(430, 227)
        Me.Panel1.TabIndex = 4
        '
        'EintragsEditor1
        '
        Me.EintragsEditor1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EintragsEditor1.Location = New System.Drawing.Point(3, 3)
        Me.EintragsEditor1.Name = "EintragsEditor1"
        Me.EintragsEditor1.Padding = New System.Windows.Forms.Padding(1)
        Me.EintragsEditor1.Size = New System.Drawing.Size(424, 221)
        Me.EintragsEditor1.Source = Nothing
        Me.EintragsEditor1.TabIndex = 0
        '
        'frm_Unterschriften_Bearbeiten
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(430, 293)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ColorLabel1)
        Me.Controls.Add(Me.OkAbortPanel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = My.Resources.Resources.HausbesuchDokument
        Me.Name = "frm_Unterschriften_Bearbeiten"
        Me.Text = "Unterschriften bearbeiten"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents OkAbortPanel1 As Visite.OKAbortPanel
    Friend WithEvents ColorLabel1 As Visite.ColorLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents EintragsEditor1 As Visite.EintragsEditor
End Class
