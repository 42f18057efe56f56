''' <summary>
''' One editor row bound to a FonFax; each keystroke writes straight into that item.
''' </summary>
Public Class FonFaxEditorItem
    Implements IEditorControlItem

    Private m_Source As FonFax
    Private m_Initializing As Boolean = False

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub New(ByVal Source As FonFax)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        m_Source = Source
        Read_Source()

        ' Add any initialization after the InitializeComponent() call.

    End Sub


    Private Sub Read_Source()
        ' While set, the TextChanged handlers skip writing back, so loading the values does not
        ' assign them to the item again.
        m_Initializing = True
        ComboBoxBezeichnung.Text = m_Source.Bezeichnung
        TextBoxNummer.Text = m_Source.Nummer
        m_Initializing = False
    End Sub


    Public Event ShouldBeDeleted(ByVal Sender As IEditorControlItem) Implements IEditorControlItem.ShouldBeDeleted
    Public Event WasSelected(ByVal Sender As IEditorControlItem) Implements IEditorControlItem.WasSelected

    Private Sub EditorItem_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
        RaiseEvent WasSelected(Me)
    End Sub

    Public ReadOnly Property Source() As ChangeListItem Implements IEditorControlItem.Source
        Get
            Return m_Source
        End Get
    End Property

    Private Sub ComboBoxBezeichnung_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxBezeichnung.GotFocus
        ' Puts the caret after the text with nothing selected when the combo box gains focus.
        ComboBoxBezeichnung.SelectionStart = ComboBoxBezeichnung.Text.Length
        ComboBoxBezeichnung.SelectionLength = 0
    End Sub

    Private Sub ComboBoxBezeichnung_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxBezeichnung.TextChanged
        If m_Initializing Then Exit Sub
        m_Source.Bezeichnung = ComboBoxBezeichnung.Text
    End Sub

    Private Sub TextBoxNummer_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxNummer.TextChanged
        If m_Initializing Then Exit Sub
        m_Source.Nummer = TextBoxNummer.Text
    End Sub

    Private Sub FonFaxEditorItem_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LostFocus
        ComboBoxBezeichnung.SelectionLength = 0
    End Sub

    Private Sub FonFaxEditorItem_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Correcting the position of the textbox. 
        ' At the designed width of 444, (444 - 22) \ 2 + 1 = 212. The text box then starts at 22 +
        ' 212 - 1 = 233 and is 444 - 233 + 2 = 213 wide, so the two boxes overlap by one pixel.
        ' FonFaxHeader uses the same split so its labels line up.
        Dim CBWidth As Integer = (Me.Width - 22) \ 2 + 1
        ComboBoxBezeichnung.Width = CBWidth
        TextBoxNummer.Left = ComboBoxBezeichnung.Left + ComboBoxBezeichnung.Width - 1
        TextBoxNummer.Width = Me.Width - TextBoxNummer.Left + 2

        ComboBoxBezeichnung.SelectionLength = 0

    End Sub


    Private Sub ComboBoxBezeichnung_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ComboBoxBezeichnung.Validating
        ' Runs when focus leaves either box, not on each keystroke.
        m_Source.ValidateForNewItem()
    End Sub

    Private Sub TextBoxNummer_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxNummer.Validating
        m_Source.ValidateForNewItem()
    End Sub

    Private Sub Button1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Button1.KeyUp
        ' Only Delete on the row's button asks for removal; whoever handles ShouldBeDeleted does
        ' the removing.
        If e.KeyCode = Keys.Delete Then
            RaiseEvent ShouldBeDeleted(Me)
        End If
    End Sub
End Class
