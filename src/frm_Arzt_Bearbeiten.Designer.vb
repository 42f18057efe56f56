Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Arzt_Bearbeiten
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
        Me.Adress_Editor1 = New Visite.Adress_Editor()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 324)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(491, 22)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'OkAbortPanel1
        '
        Me.OkAbortPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.OkAbortPanel1.Location = New System.Drawing.Point(0, 296)
        Me.OkAbortPanel1.Name = "OkAbortPanel1"
        Me.OkAbortPanel1.Size = New System.Drawing.Size(491, 28)
        Me.OkAbortPanel1.TabIndex = 3
        '
        'Adress_Editor1
        '
        Me.Adress_Editor1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Adress_Editor1.Location = New System.Drawing.Point(0, 0)
        Me.Adress_Editor1.MinimumSize = New System.Drawing.Size(490, 278)
        Me.Adress_Editor1.Name = "Adress_Editor1"
        Me.Adress_Editor1.Size = New System.Drawing.Size(491, 296)
        Me.Adress_Editor1.TabIndex = 4
        '
        'frm_Arzt_Bearbeiten
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(491, 346)
        Me.Controls.Add(Me.Adress_Editor1)
        Me.Controls.Add(Me.OkAbortPanel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = My.Resources.Resources.HausbesuchDokument
        Me.MinimumSize = New System.Drawing.Size(499, 380)
        Me.Name = "frm_Arzt_Bearbeiten"
        Me.Text = "Arzt bearbeiten"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents OkAbortPanel1 As Visite.OKAbortPanel
    Friend WithEvents Adress_Editor1 As Visite.Adress_Editor
End Class
