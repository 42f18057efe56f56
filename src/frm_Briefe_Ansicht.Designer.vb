<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Briefe_Ansicht
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.ListBoxBriefe = New System.Windows.Forms.ListBox
        Me.CommandPanel1 = New Visite.CommandPanel
        Me.ColorLabel1 = New Visite.ColorLabel
        Me.BlueBorderPanel1 = New Visite.BlueBorderPanel
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser
        Me.OkAbortPanel1 = New Visite.OKAbortPanel
        Me.ColorLabel2 = New Visite.ColorLabel
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.BlueBorderPanel1.SuspendLayout()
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.ListBoxBriefe)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CommandPanel1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ColorLabel1)
        Me.SplitContainer1.Panel1.Padding = New System.Windows.Forms.Padding(3, 3, 0, 0)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.BlueBorderPanel1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.OkAbortPanel1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ColorLabel2)
        Me.SplitContainer1.Panel2.Padding = New System.Windows.Forms.Padding(0, 3, 3, 0)
        Me.SplitContainer1.Size = New System.Drawing.Size(508, 351)
        Me.SplitContainer1.SplitterDistance = 169
        Me.SplitContainer1.TabIndex = 2
        '
        'ListBoxBriefe
        '
        Me.ListBoxBriefe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBoxBriefe.FormattingEnabled = True
        Me.ListBoxBriefe.Location = New System.Drawing.Point(3, 19)
        Me.ListBoxBriefe.Name = "ListBoxBriefe"
        Me.ListBoxBriefe.Size = New System.Drawing.Size(166, 303)
        Me.ListBoxBriefe.TabIndex = 2
        '
        'CommandPanel1
        '
        Me.CommandPanel1.AddDeleteVisible = True
        Me.CommandPanel1.AddNewEnabled = True
        Me.CommandPanel1.ButtonEditVisible = True
        Me.CommandPanel1.ButtonsLeftRightVisible = False
        Me.CommandPanel1.ButtonsUpDownVisible = False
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
        Me.ColorLabel1.Text = "Briefe"
        Me.ColorLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ColorLabel1.TextColor = System.Drawing.Color.White
        '
        'BlueBorderPanel1
        '
        Me.BlueBorderPanel1.Controls.Add(Me.WebBrowser1)
        Me.BlueBorderPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BlueBorderPanel1.Location = New System.Drawing.Point(0, 19)
        Me.BlueBorderPanel1.Name = "BlueBorderPanel1"
        Me.BlueBorderPanel1.Padding = New System.Windows.Forms.Padding(1)
        Me.BlueBorderPanel1.Size = New System.Drawing.Size(332, 304)
        Me.BlueBorderPanel1.TabIndex = 6
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(1, 1)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(330, 302)
        Me.WebBrowser1.TabIndex = 0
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
        'frm_Briefe_Ansicht
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(508, 373)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = Global.Visite.My.Resources.Resources.HausbesuchDokument
        Me.Name = "frm_Briefe_Ansicht"
        Me.Text = "Briefe"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.BlueBorderPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ColorLabel2 As Visite.ColorLabel
    Friend WithEvents OkAbortPanel1 As Visite.OKAbortPanel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents ListBoxBriefe As System.Windows.Forms.ListBox
    Friend WithEvents CommandPanel1 As Visite.CommandPanel
    Friend WithEvents ColorLabel1 As Visite.ColorLabel
    Friend WithEvents BlueBorderPanel1 As Visite.BlueBorderPanel
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
End Class
