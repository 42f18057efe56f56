<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BefundHeader
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelWichtig = New System.Windows.Forms.Label
        Me.LabelKategorie = New System.Windows.Forms.Label
        Me.LabelDetails = New System.Windows.Forms.Label
        Me.LabelDatum = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'LabelWichtig
        '
        Me.LabelWichtig.AutoSize = True
        Me.LabelWichtig.Location = New System.Drawing.Point(94, 3)
        Me.LabelWichtig.Name = "LabelWichtig"
        Me.LabelWichtig.Size = New System.Drawing.Size(40, 13)
        Me.LabelWichtig.TabIndex = 13
        Me.LabelWichtig.Text = "wichtig"
        '
        'LabelKategorie
        '
        Me.LabelKategorie.AutoSize = True
        Me.LabelKategorie.Location = New System.Drawing.Point(22, 16)
        Me.LabelKategorie.Name = "LabelKategorie"
        Me.LabelKategorie.Size = New System.Drawing.Size(52, 13)
        Me.LabelKategorie.TabIndex = 12
        Me.LabelKategorie.Text = "Kategorie"
        '
        'LabelDetails
        '
        Me.LabelDetails.AutoSize = True
        Me.LabelDetails.Location = New System.Drawing.Point(134, 3)
        Me.LabelDetails.Name = "LabelDetails"
        Me.LabelDetails.Size = New System.Drawing.Size(39, 13)
        Me.LabelDetails.TabIndex = 11
        Me.LabelDetails.Text = "Details"
        '
        'LabelDatum
        '
        Me.LabelDatum.AutoSize = True
        Me.LabelDatum.Location = New System.Drawing.Point(22, 3)
        Me.LabelDatum.Name = "LabelDatum"
        Me.LabelDatum.Size = New System.Drawing.Size(38, 13)
        Me.LabelDatum.TabIndex = 10
        Me.LabelDatum.Text = "Datum"
        '
        'BefundHeader
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LabelWichtig)
        Me.Controls.Add(Me.LabelKategorie)
        Me.Controls.Add(Me.LabelDetails)
        Me.Controls.Add(Me.LabelDatum)
        Me.Name = "BefundHeader"
        Me.Size = New System.Drawing.Size(404, 32)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelWichtig As System.Windows.Forms.Label
    Friend WithEvents LabelKategorie As System.Windows.Forms.Label
    Friend WithEvents LabelDetails As System.Windows.Forms.Label
    Friend WithEvents LabelDatum As System.Windows.Forms.Label

End Class
