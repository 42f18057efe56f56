<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PatientEditor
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
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.GroupBoxBefunde = New System.Windows.Forms.GroupBox
        Me.GroupBoxAufgaben = New System.Windows.Forms.GroupBox
        Me.GroupBoxFreiText = New System.Windows.Forms.GroupBox
        Me.GroupBoxStammdaten = New System.Windows.Forms.GroupBox
        Me.GroupBoxDiagnosen = New System.Windows.Forms.GroupBox
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.GroupBoxAusstehend = New System.Windows.Forms.GroupBox
        Me.GroupBoxEdit = New System.Windows.Forms.GroupBox
        Me.GroupBoxGHM = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.GroupBoxTipps = New System.Windows.Forms.GroupBox
        Me.GroupBoxGenerelleAufgaben = New System.Windows.Forms.GroupBox
        Me.BefundTextEintragsListPainter1 = New Visite.ColorStringPainter
        Me.TextEintragsListPainterAufgaben = New Visite.ColorStringPainter
        Me.TextEintragsListPainterFreitext = New Visite.ColorStringPainter
        Me.StammdatenControl1 = New Visite.StammdatenControl
        Me.TextEintragsListPainterDiagnosen = New Visite.ColorStringPainter
        Me.AusstehendBefundControl1 = New Visite.AusstehendBefundControl
        Me.GesternHeuteMorgenBefundControl1 = New Visite.GesternHeuteMorgenBefundControl
        Me.TextEintragsListPainterTipps = New Visite.ColorStringPainter
        Me.TextEintragsListPainterGenerelleAufgaben = New Visite.ColorStringPainter
        Me.CheckBoxVorrangig = New System.Windows.Forms.CheckBox
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBoxBefunde.SuspendLayout()
        Me.GroupBoxAufgaben.SuspendLayout()
        Me.GroupBoxFreiText.SuspendLayout()
        Me.GroupBoxStammdaten.SuspendLayout()
        Me.GroupBoxDiagnosen.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.GroupBoxAusstehend.SuspendLayout()
        Me.GroupBoxGHM.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.GroupBoxTipps.SuspendLayout()
        Me.GroupBoxGenerelleAufgaben.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TableLayoutPanel1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(772, 580)
        Me.SplitContainer1.SplitterDistance = 215
        Me.SplitContainer1.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 185.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBoxBefunde, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBoxAufgaben, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBoxFreiText, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBoxStammdaten, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBoxDiagnosen, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(772, 215)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'GroupBoxBefunde
        '
        Me.GroupBoxBefunde.Controls.Add(Me.BefundTextEintragsListPainter1)
        Me.GroupBoxBefunde.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxBefunde.Location = New System.Drawing.Point(484, 6)
        Me.GroupBoxBefunde.Margin = New System.Windows.Forms.Padding(6)
        Me.GroupBoxBefunde.Name = "GroupBoxBefunde"
        Me.GroupBoxBefunde.Size = New System.Drawing.Size(282, 95)
        Me.GroupBoxBefunde.TabIndex = 13
        Me.GroupBoxBefunde.TabStop = False
        Me.GroupBoxBefunde.Text = "Untersuchungen"
        '
        'GroupBoxAufgaben
        '
        Me.GroupBoxAufgaben.Controls.Add(Me.TextEintragsListPainterAufgaben)
        Me.GroupBoxAufgaben.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxAufgaben.Location = New System.Drawing.Point(484, 113)
        Me.GroupBoxAufgaben.Margin = New System.Windows.Forms.Padding(6)
        Me.GroupBoxAufgaben.Name = "GroupBoxAufgaben"
        Me.GroupBoxAufgaben.Size = New System.Drawing.Size(282, 96)
        Me.GroupBoxAufgaben.TabIndex = 12
        Me.GroupBoxAufgaben.TabStop = False
        Me.GroupBoxAufgaben.Text = "Aufgaben"
        '
        'GroupBoxFreiText
        '
        Me.GroupBoxFreiText.Controls.Add(Me.TextEintragsListPainterFreitext)
        Me.GroupBoxFreiText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxFreiText.Location = New System.Drawing.Point(191, 113)
        Me.GroupBoxFreiText.Margin = New System.Windows.Forms.Padding(6)
        Me.GroupBoxFreiText.Name = "GroupBoxFreiText"
        Me.GroupBoxFreiText.Size = New System.Drawing.Size(281, 96)
        Me.GroupBoxFreiText.TabIndex = 11
        Me.GroupBoxFreiText.TabStop = False
        Me.GroupBoxFreiText.Text = "Freitext"
        '
        'GroupBoxStammdaten
        '
        Me.GroupBoxStammdaten.Controls.Add(Me.StammdatenControl1)
        Me.GroupBoxStammdaten.Controls.Add(Me.CheckBoxVorrangig)
        Me.GroupBoxStammdaten.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxStammdaten.Location = New System.Drawing.Point(6, 6)
        Me.GroupBoxStammdaten.Margin = New System.Windows.Forms.Padding(6)
        Me.GroupBoxStammdaten.Name = "GroupBoxStammdaten"
        Me.TableLayoutPanel1.SetRowSpan(Me.GroupBoxStammdaten, 2)
        Me.GroupBoxStammdaten.Size = New System.Drawing.Size(173, 203)
        Me.GroupBoxStammdaten.TabIndex = 1
        Me.GroupBoxStammdaten.TabStop = False
        Me.GroupBoxStammdaten.Text = "Stammdaten"
        '
        'GroupBoxDiagnosen
        '
        Me.GroupBoxDiagnosen.Controls.Add(Me.TextEintragsListPainterDiagnosen)
        Me.GroupBoxDiagnosen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxDiagnosen.Location = New System.Drawing.Point(191, 6)
        Me.GroupBoxDiagnosen.Margin = New System.Windows.Forms.Padding(6)
        Me.GroupBoxDiagnosen.Name = "GroupBoxDiagnosen"
        Me.GroupBoxDiagnosen.Size = New System.Drawing.Size(281, 95)
        Me.GroupBoxDiagnosen.TabIndex = 10
        Me.GroupBoxDiagnosen.TabStop = False
        Me.GroupBoxDiagnosen.Text = "Diagnosen"
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.TableLayoutPanel2)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.TableLayoutPanel3)
        Me.SplitContainer2.Size = New System.Drawing.Size(772, 361)
        Me.SplitContainer2.SplitterDistance = 249
        Me.SplitContainer2.TabIndex = 2
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 185.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBoxAusstehend, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBoxEdit, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBoxGHM, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(772, 249)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'GroupBoxAusstehend
        '
        Me.GroupBoxAusstehend.Controls.Add(Me.AusstehendBefundControl1)
        Me.GroupBoxAusstehend.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxAusstehend.Location = New System.Drawing.Point(6, 130)
        Me.GroupBoxAusstehend.Margin = New System.Windows.Forms.Padding(6)
        Me.GroupBoxAusstehend.Name = "GroupBoxAusstehend"
        Me.GroupBoxAusstehend.Size = New System.Drawing.Size(173, 113)
        Me.GroupBoxAusstehend.TabIndex = 13
        Me.GroupBoxAusstehend.TabStop = False
        Me.GroupBoxAusstehend.Text = "Ausstehend"
        '
        'GroupBoxEdit
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.GroupBoxEdit, 2)
        Me.GroupBoxEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxEdit.Location = New System.Drawing.Point(191, 6)
        Me.GroupBoxEdit.Margin = New System.Windows.Forms.Padding(6)
        Me.GroupBoxEdit.Name = "GroupBoxEdit"
        Me.TableLayoutPanel2.SetRowSpan(Me.GroupBoxEdit, 2)
        Me.GroupBoxEdit.Size = New System.Drawing.Size(575, 237)
        Me.GroupBoxEdit.TabIndex = 12
        Me.GroupBoxEdit.TabStop = False
        Me.GroupBoxEdit.Text = "Editor"
        '
        'GroupBoxGHM
        '
        Me.GroupBoxGHM.Controls.Add(Me.GesternHeuteMorgenBefundControl1)
        Me.GroupBoxGHM.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxGHM.Location = New System.Drawing.Point(6, 6)
        Me.GroupBoxGHM.Margin = New System.Windows.Forms.Padding(6)
        Me.GroupBoxGHM.Name = "GroupBoxGHM"
        Me.GroupBoxGHM.Size = New System.Drawing.Size(173, 112)
        Me.GroupBoxGHM.TabIndex = 11
        Me.GroupBoxGHM.TabStop = False
        Me.GroupBoxGHM.Text = "Gestern / Heute / Morgen"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 3
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 185.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.GroupBoxTipps, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.GroupBoxGenerelleAufgaben, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(772, 108)
        Me.TableLayoutPanel3.TabIndex = 2
        '
        'GroupBoxTipps
        '
        Me.GroupBoxTipps.Controls.Add(Me.TextEintragsListPainterTipps)
        Me.GroupBoxTipps.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxTipps.Location = New System.Drawing.Point(484, 6)
        Me.GroupBoxTipps.Margin = New System.Windows.Forms.Padding(6)
        Me.GroupBoxTipps.Name = "GroupBoxTipps"
        Me.GroupBoxTipps.Size = New System.Drawing.Size(282, 96)
        Me.GroupBoxTipps.TabIndex = 13
        Me.GroupBoxTipps.TabStop = False
        Me.GroupBoxTipps.Text = "Tipps"
        '
        'GroupBoxGenerelleAufgaben
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.GroupBoxGenerelleAufgaben, 2)
        Me.GroupBoxGenerelleAufgaben.Controls.Add(Me.TextEintragsListPainterGenerelleAufgaben)
        Me.GroupBoxGenerelleAufgaben.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxGenerelleAufgaben.Location = New System.Drawing.Point(6, 6)
        Me.GroupBoxGenerelleAufgaben.Margin = New System.Windows.Forms.Padding(6)
        Me.GroupBoxGenerelleAufgaben.Name = "GroupBoxGenerelleAufgaben"
        Me.GroupBoxGenerelleAufgaben.Size = New System.Drawing.Size(466, 96)
        Me.GroupBoxGenerelleAufgaben.TabIndex = 11
        Me.GroupBoxGenerelleAufgaben.TabStop = False
        Me.GroupBoxGenerelleAufgaben.Text = "Generelle Aufgaben"
        '
        'BefundTextEintragsListPainter1
        '
        Me.BefundTextEintragsListPainter1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BefundTextEintragsListPainter1.Location = New System.Drawing.Point(3, 16)
        Me.BefundTextEintragsListPainter1.Name = "BefundTextEintragsListPainter1"
        Me.BefundTextEintragsListPainter1.Size = New System.Drawing.Size(276, 76)
        Me.BefundTextEintragsListPainter1.TabIndex = 0
        Me.BefundTextEintragsListPainter1.Text = "BefundTextEintragsListPainter1"
        '
        'TextEintragsListPainterAufgaben
        '
        Me.TextEintragsListPainterAufgaben.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextEintragsListPainterAufgaben.Location = New System.Drawing.Point(3, 16)
        Me.TextEintragsListPainterAufgaben.Name = "TextEintragsListPainterAufgaben"
        Me.TextEintragsListPainterAufgaben.Size = New System.Drawing.Size(276, 77)
        Me.TextEintragsListPainterAufgaben.TabIndex = 1
        Me.TextEintragsListPainterAufgaben.Text = "TextEintragsListPainter1"
        '
        'TextEintragsListPainterFreitext
        '
        Me.TextEintragsListPainterFreitext.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextEintragsListPainterFreitext.Location = New System.Drawing.Point(3, 16)
        Me.TextEintragsListPainterFreitext.Name = "TextEintragsListPainterFreitext"
        Me.TextEintragsListPainterFreitext.Size = New System.Drawing.Size(275, 77)
        Me.TextEintragsListPainterFreitext.TabIndex = 1
        Me.TextEintragsListPainterFreitext.Text = "TextEintragsListPainter1"
        '
        'StammdatenControl1
        '
        Me.StammdatenControl1.Cursor = System.Windows.Forms.Cursors.Default
        Me.StammdatenControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.StammdatenControl1.Location = New System.Drawing.Point(3, 16)
        Me.StammdatenControl1.Name = "StammdatenControl1"
        Me.StammdatenControl1.Size = New System.Drawing.Size(167, 167)
        Me.StammdatenControl1.TabIndex = 1
        '
        'TextEintragsListPainterDiagnosen
        '
        Me.TextEintragsListPainterDiagnosen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextEintragsListPainterDiagnosen.Location = New System.Drawing.Point(3, 16)
        Me.TextEintragsListPainterDiagnosen.Name = "TextEintragsListPainterDiagnosen"
        Me.TextEintragsListPainterDiagnosen.Size = New System.Drawing.Size(275, 76)
        Me.TextEintragsListPainterDiagnosen.TabIndex = 0
        Me.TextEintragsListPainterDiagnosen.Text = "TextEintragsListPainter1"
        '
        'AusstehendBefundControl1
        '
        Me.AusstehendBefundControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AusstehendBefundControl1.Location = New System.Drawing.Point(3, 16)
        Me.AusstehendBefundControl1.Name = "AusstehendBefundControl1"
        Me.AusstehendBefundControl1.ShowLines = False
        Me.AusstehendBefundControl1.ShowPlusMinus = False
        Me.AusstehendBefundControl1.ShowRootLines = False
        Me.AusstehendBefundControl1.Size = New System.Drawing.Size(167, 94)
        Me.AusstehendBefundControl1.TabIndex = 0
        '
        'GesternHeuteMorgenBefundControl1
        '
        Me.GesternHeuteMorgenBefundControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GesternHeuteMorgenBefundControl1.Location = New System.Drawing.Point(3, 16)
        Me.GesternHeuteMorgenBefundControl1.Name = "GesternHeuteMorgenBefundControl1"
        Me.GesternHeuteMorgenBefundControl1.ShowLines = False
        Me.GesternHeuteMorgenBefundControl1.ShowPlusMinus = False
        Me.GesternHeuteMorgenBefundControl1.ShowRootLines = False
        Me.GesternHeuteMorgenBefundControl1.Size = New System.Drawing.Size(167, 93)
        Me.GesternHeuteMorgenBefundControl1.TabIndex = 0
        '
        'TextEintragsListPainterTipps
        '
        Me.TextEintragsListPainterTipps.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextEintragsListPainterTipps.Location = New System.Drawing.Point(3, 16)
        Me.TextEintragsListPainterTipps.Name = "TextEintragsListPainterTipps"
        Me.TextEintragsListPainterTipps.Size = New System.Drawing.Size(276, 77)
        Me.TextEintragsListPainterTipps.TabIndex = 1
        Me.TextEintragsListPainterTipps.Text = "TextEintragsListPainter1"
        '
        'TextEintragsListPainterGenerelleAufgaben
        '
        Me.TextEintragsListPainterGenerelleAufgaben.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextEintragsListPainterGenerelleAufgaben.Location = New System.Drawing.Point(3, 16)
        Me.TextEintragsListPainterGenerelleAufgaben.Name = "TextEintragsListPainterGenerelleAufgaben"
        Me.TextEintragsListPainterGenerelleAufgaben.Size = New System.Drawing.Size(460, 77)
        Me.TextEintragsListPainterGenerelleAufgaben.TabIndex = 1
        Me.TextEintragsListPainterGenerelleAufgaben.Text = "TextEintragsListPainter1"
        '
        'CheckBoxVorrangig
        '
        Me.CheckBoxVorrangig.AutoSize = True
        Me.CheckBoxVorrangig.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.CheckBoxVorrangig.Location = New System.Drawing.Point(3, 183)
        Me.CheckBoxVorrangig.Name = "CheckBoxVorrangig"
        Me.CheckBoxVorrangig.Size = New System.Drawing.Size(167, 17)
        Me.CheckBoxVorrangig.TabIndex = 2
        Me.CheckBoxVorrangig.Text = "vorrangig"
        Me.CheckBoxVorrangig.UseVisualStyleBackColor = True
        '
        'PatientEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "PatientEditor"
        Me.Size = New System.Drawing.Size(772, 580)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBoxBefunde.ResumeLayout(False)
        Me.GroupBoxAufgaben.ResumeLayout(False)
        Me.GroupBoxFreiText.ResumeLayout(False)
        Me.GroupBoxStammdaten.ResumeLayout(False)
        Me.GroupBoxStammdaten.PerformLayout()
        Me.GroupBoxDiagnosen.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.GroupBoxAusstehend.ResumeLayout(False)
        Me.GroupBoxGHM.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.GroupBoxTipps.ResumeLayout(False)
        Me.GroupBoxGenerelleAufgaben.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupBoxStammdaten As System.Windows.Forms.GroupBox
    Friend WithEvents StammdatenControl1 As StammdatenControl
    Friend WithEvents GroupBoxDiagnosen As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupBoxBefunde As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxAufgaben As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxFreiText As System.Windows.Forms.GroupBox
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupBoxTipps As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxGenerelleAufgaben As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxGHM As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxAusstehend As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxEdit As System.Windows.Forms.GroupBox
    Friend WithEvents TextEintragsListPainterDiagnosen As Visite.ColorStringPainter
    Friend WithEvents BefundTextEintragsListPainter1 As Visite.ColorStringPainter
    Friend WithEvents TextEintragsListPainterAufgaben As Visite.ColorStringPainter
    Friend WithEvents TextEintragsListPainterFreitext As Visite.ColorStringPainter
    Friend WithEvents TextEintragsListPainterTipps As Visite.ColorStringPainter
    Friend WithEvents TextEintragsListPainterGenerelleAufgaben As Visite.ColorStringPainter
    Friend WithEvents GesternHeuteMorgenBefundControl1 As Visite.GesternHeuteMorgenBefundControl
    Friend WithEvents AusstehendBefundControl1 As Visite.AusstehendBefundControl
    Friend WithEvents CheckBoxVorrangig As System.Windows.Forms.CheckBox

End Class
