''' <summary>
''' Adds an ECG button and a lab button to the inherited UpDownPanel1, and turns their clicks into
''' new findings on the list being edited. The constructor places both buttons to the left of the
''' panel's move-down button. Each click handler converts Source to BefundTextEintragsListe and
''' calls its matching create method, so Source must hold that type when a button is clicked.
''' </summary>
Public Class BefundEditor
    Inherits EintragsEditor
    Private WithEvents m_EKGButton As Button
    Private WithEvents m_LaborButton As Button
    Public Sub New()

        m_EKGButton = New Button
        m_EKGButton.Size = New Size(24, 24)
        m_EKGButton.Anchor = AnchorStyles.Right Or AnchorStyles.Top
        m_EKGButton.Image = My.Resources.EKG
        Me.UpDownPanel1.Controls.Add(m_EKGButton)
        ' Placed two 26-pixel slots left of ButtonMoveDown (for example X 100 gives 48), using its
        ' position as read at construction time.
        m_EKGButton.Location = New System.Drawing.Point(Me.UpDownPanel1.ButtonMoveDown.Location.X - 52, Me.UpDownPanel1.ButtonMoveDown.Location.Y)

        m_LaborButton = New Button()
        m_LaborButton.Size = New Size(24, 24)
        m_LaborButton.Anchor = AnchorStyles.Right Or AnchorStyles.Top
        m_LaborButton.Image = My.Resources.labor
        Me.UpDownPanel1.Controls.Add(m_LaborButton)
        ' One further 26-pixel slot to the left of the ECG button, so X 100 gives 22.
        m_LaborButton.Location = New System.Drawing.Point(Me.UpDownPanel1.ButtonMoveDown.Location.X - 52 - 26, Me.UpDownPanel1.ButtonMoveDown.Location.Y)

    End Sub
    Private Sub m_EKGButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_EKGButton.Click
        ' If Source is not a BefundTextEintragsListe, this conversion fails.
        Dim Befunde As BefundTextEintragsListe = Source
        Befunde.CreateEKGBefund()
    End Sub
    Private Sub m_LaborButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_LaborButton.Click
        Dim Befunde As BefundTextEintragsListe = Source
        Befunde.CreateLaborBefund()
    End Sub
End Class
