<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_SpezialSuche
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
        Me.RadioButtonZB_Aktuell = New System.Windows.Forms.RadioButton()
        Me.RadioButtonZB_Entlassen = New System.Windows.Forms.RadioButton()
        Me.RadioButtonZB_Alle = New System.Windows.Forms.RadioButton()
        Me.RadioButtonZB_Vierzehn = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RadioButtonSN_Befund = New System.Windows.Forms.RadioButton()
        Me.RadioButtonSN_Leer = New System.Windows.Forms.RadioButton()
        Me.RadioButtonSN_FehlUndLeer = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.CheckedListBoxBefundAuswahl = New System.Windows.Forms.CheckedListBox()
        Me.OkAbortPanel1 = New Visite.OKAbortPanel()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 285)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(485, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'RadioButtonZB_Aktuell
        '
        Me.RadioButtonZB_Aktuell.AutoSize = True
        Me.RadioButtonZB_Aktuell.Location = New System.Drawing.Point(23, 19)
        Me.RadioButtonZB_Aktuell.Name = "RadioButtonZB_Aktuell"
        Me.RadioButtonZB_Aktuell.Size = New System.Drawing.Size(111, 17)
        Me.RadioButtonZB_Aktuell.TabIndex = 6
        Me.RadioButtonZB_Aktuell.Text = "Aktuelle Patienten"
        Me.RadioButtonZB_Aktuell.UseVisualStyleBackColor = True
        '
        'RadioButtonZB_Entlassen
        '
        Me.RadioButtonZB_Entlassen.AutoSize = True
        Me.RadioButtonZB_Entlassen.Location = New System.Drawing.Point(23, 42)
        Me.RadioButtonZB_Entlassen.Name = "RadioButtonZB_Entlassen"
        Me.RadioButtonZB_Entlassen.Size = New System.Drawing.Size(125, 17)
        Me.RadioButtonZB_Entlassen.TabIndex = 7
        Me.RadioButtonZB_Entlassen.Text = "Entlassene Patienten"
        Me.RadioButtonZB_Entlassen.UseVisualStyleBackColor = True
        '
        'RadioButtonZB_Alle
        '
        Me.RadioButtonZB_Alle.AutoSize = True
        Me.RadioButtonZB_Alle.Location = New System.Drawing.Point(23, 65)
        Me.RadioButtonZB_Alle.Name = "RadioButtonZB_Alle"
        Me.RadioButtonZB_Alle.Size = New System.Drawing.Size(42, 17)
        Me.RadioButtonZB_Alle.TabIndex = 8
        Me.RadioButtonZB_Alle.Text = "Alle"
        Me.RadioButtonZB_Alle.UseVisualStyleBackColor = True
        '
        'RadioButtonZB_Vierzehn
        '
        Me.RadioButtonZB_Vierzehn.AutoSize = True
        Me.RadioButtonZB_Vierzehn.Location = New System.Drawing.Point(23, 88)
        Me.RadioButtonZB_Vierzehn.Name = "RadioButtonZB_Vierzehn"
        Me.RadioButtonZB_Vierzehn.Size = New System.Drawing.Size(93, 17)
        Me.RadioButtonZB_Vierzehn.TabIndex = 9
        Me.RadioButtonZB_Vierzehn.Text = "letzte 14 Tage"
        Me.RadioButtonZB_Vierzehn.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButtonZB_Aktuell)
        Me.GroupBox1.Controls.Add(Me.RadioButtonZB_Vierzehn)
        Me.GroupBox1.Controls.Add(Me.RadioButtonZB_Entlassen)
        Me.GroupBox1.Controls.Add(Me.RadioButtonZB_Alle)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(213, 117)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Zeitbereich"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioButtonSN_Befund)
        Me.GroupBox2.Controls.Add(Me.RadioButtonSN_Leer)
        Me.GroupBox2.Controls.Add(Me.RadioButtonSN_FehlUndLeer)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 135)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(213, 93)
        Me.GroupBox2.TabIndex = 11
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Suche nach"
        '
        'RadioButtonSN_Befund
        '
        Me.RadioButtonSN_Befund.AutoSize = True
        Me.RadioButtonSN_Befund.Location = New System.Drawing.Point(23, 65)
        Me.RadioButtonSN_Befund.Name = "RadioButtonSN_Befund"
        Me.RadioButtonSN_Befund.Size = New System.Drawing.Size(71, 17)
        Me.RadioButtonSN_Befund.TabIndex = 9
        Me.RadioButtonSN_Befund.Text = "Befunden"
        Me.RadioButtonSN_Befund.UseVisualStyleBackColor = True
        '
        'RadioButtonSN_Leer
        '
        Me.RadioButtonSN_Leer.AutoSize = True
        Me.RadioButtonSN_Leer.Location = New System.Drawing.Point(23, 42)
        Me.RadioButtonSN_Leer.Name = "RadioButtonSN_Leer"
        Me.RadioButtonSN_Leer.Size = New System.Drawing.Size(107, 17)
        Me.RadioButtonSN_Leer.TabIndex = 8
        Me.RadioButtonSN_Leer.Text = "Leeren Befunden"
        Me.RadioButtonSN_Leer.UseVisualStyleBackColor = True
        '
        'RadioButtonSN_FehlUndLeer
        '
        Me.RadioButtonSN_FehlUndLeer.AutoSize = True
        Me.RadioButtonSN_FehlUndLeer.Location = New System.Drawing.Point(23, 19)
        Me.RadioButtonSN_FehlUndLeer.Name = "RadioButtonSN_FehlUndLeer"
        Me.RadioButtonSN_FehlUndLeer.Size = New System.Drawing.Size(177, 17)
        Me.RadioButtonSN_FehlUndLeer.TabIndex = 7
        Me.RadioButtonSN_FehlUndLeer.Text = "Fehlenden und leeren Befunden"
        Me.RadioButtonSN_FehlUndLeer.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.CheckedListBoxBefundAuswahl)
        Me.GroupBox3.Location = New System.Drawing.Point(232, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(241, 239)
        Me.GroupBox3.TabIndex = 12
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Befundauswahl"
        '
        'CheckedListBoxBefundAuswahl
        '
        Me.CheckedListBoxBefundAuswahl.CheckOnClick = True
        Me.CheckedListBoxBefundAuswahl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckedListBoxBefundAuswahl.FormattingEnabled = True
        Me.CheckedListBoxBefundAuswahl.Location = New System.Drawing.Point(3, 16)
        Me.CheckedListBoxBefundAuswahl.Name = "CheckedListBoxBefundAuswahl"
        Me.CheckedListBoxBefundAuswahl.Size = New System.Drawing.Size(235, 214)
        Me.CheckedListBoxBefundAuswahl.TabIndex = 0
        '
        'OkAbortPanel1
        '
        Me.OkAbortPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.OkAbortPanel1.Location = New System.Drawing.Point(0, 257)
        Me.OkAbortPanel1.Name = "OkAbortPanel1"
        Me.OkAbortPanel1.Size = New System.Drawing.Size(485, 28)
        Me.OkAbortPanel1.TabIndex = 2
        '
        'frm_SpezialSuche
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(485, 307)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.OkAbortPanel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = My.Resources.Resources.HausbesuchDokument
        Me.Name = "frm_SpezialSuche"
        Me.Text = "Spezial-Suche"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents OkAbortPanel1 As Visite.OKAbortPanel
    Friend WithEvents RadioButtonZB_Aktuell As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonZB_Entlassen As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonZB_Alle As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonZB_Vierzehn As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonSN_Befund As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonSN_Leer As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonSN_FehlUndLeer As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckedListBoxBefundAuswahl As System.Windows.Forms.CheckedListBox
End Class
