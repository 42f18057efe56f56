<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BefundStichwortEditor
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBoxAusfuehrlich = New System.Windows.Forms.TextBox
        Me.CheckBoxIstPflichtUntersuchung = New System.Windows.Forms.CheckBox
        Me.CheckBoxGHM = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBoxKurzbezeichnung = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(130, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Ausführliche Bezeichnung"
        '
        'TextBoxAusfuehrlich
        '
        Me.TextBoxAusfuehrlich.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxAusfuehrlich.Location = New System.Drawing.Point(11, 63)
        Me.TextBoxAusfuehrlich.Multiline = True
        Me.TextBoxAusfuehrlich.Name = "TextBoxAusfuehrlich"
        Me.TextBoxAusfuehrlich.Size = New System.Drawing.Size(256, 40)
        Me.TextBoxAusfuehrlich.TabIndex = 1
        '
        'CheckBoxIstPflichtUntersuchung
        '
        Me.CheckBoxIstPflichtUntersuchung.AutoSize = True
        Me.CheckBoxIstPflichtUntersuchung.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBoxIstPflichtUntersuchung.Location = New System.Drawing.Point(11, 142)
        Me.CheckBoxIstPflichtUntersuchung.Name = "CheckBoxIstPflichtUntersuchung"
        Me.CheckBoxIstPflichtUntersuchung.Size = New System.Drawing.Size(161, 17)
        Me.CheckBoxIstPflichtUntersuchung.TabIndex = 15
        Me.CheckBoxIstPflichtUntersuchung.Text = "ist eine Pflicht-Untersuchung"
        Me.CheckBoxIstPflichtUntersuchung.UseVisualStyleBackColor = False
        '
        'CheckBoxGHM
        '
        Me.CheckBoxGHM.AutoSize = True
        Me.CheckBoxGHM.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBoxGHM.Location = New System.Drawing.Point(11, 165)
        Me.CheckBoxGHM.Name = "CheckBoxGHM"
        Me.CheckBoxGHM.Size = New System.Drawing.Size(232, 17)
        Me.CheckBoxGHM.TabIndex = 13
        Me.CheckBoxGHM.Text = "wird in Gestern / Heute / Morgen angezeigt"
        Me.CheckBoxGHM.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 121)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 13)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Diese Untersuchung"
        '
        'TextBoxKurzbezeichnung
        '
        Me.TextBoxKurzbezeichnung.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxKurzbezeichnung.Location = New System.Drawing.Point(11, 24)
        Me.TextBoxKurzbezeichnung.Name = "TextBoxKurzbezeichnung"
        Me.TextBoxKurzbezeichnung.Size = New System.Drawing.Size(256, 20)
        Me.TextBoxKurzbezeichnung.TabIndex = 20
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(89, 13)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Kurzbezeichnung"
        '
        'BefundStichwortEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TextBoxKurzbezeichnung)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CheckBoxIstPflichtUntersuchung)
        Me.Controls.Add(Me.CheckBoxGHM)
        Me.Controls.Add(Me.TextBoxAusfuehrlich)
        Me.Controls.Add(Me.Label1)
        Me.Name = "BefundStichwortEditor"
        Me.Size = New System.Drawing.Size(281, 303)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxAusfuehrlich As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxIstPflichtUntersuchung As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxGHM As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxKurzbezeichnung As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label

End Class
