''' <summary>
''' Editor row bound to one Unterschrift. It loads the entry's values into a combo box and a text
''' box once. After that, it pushes every text edit straight back through the entry's setters, which
''' trim the text and notify the list. Entering the row raises WasSelected, and pressing Delete on
''' Button1 raises ShouldBeDeleted. The owning editor handles both events.
''' </summary>
Public Class UnterschriftEditorItem
	Implements IEditorControlItem

	Public Event ShouldBeDeleted(ByVal Sender As IEditorControlItem) Implements IEditorControlItem.ShouldBeDeleted
	Public Event WasSelected(ByVal Sender As IEditorControlItem) Implements IEditorControlItem.WasSelected

	Private m_Source As Unterschrift

	Public ReadOnly Property Source() As ChangeListItem Implements IEditorControlItem.Source
		Get
			Return m_Source
		End Get
	End Property

	Private Sub EditorItem_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
		RaiseEvent WasSelected(Me)
	End Sub

	Private Sub Button1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Button1.KeyUp
		If e.KeyCode = Keys.Delete Then
			RaiseEvent ShouldBeDeleted(Me)
		End If
	End Sub

	Public Sub New()
		MyBase.New()
		' Dieser Aufruf ist für den Designer erforderlich.
		InitializeComponent()
    End Sub

    ''' <summary>
    ''' Set only while Read_Source fills the controls, so the TextChanged handlers do not write the
    ''' loaded values back and raise change and validation calls.
    ''' </summary>
    Private m_Initializing As Boolean = False

    ''' <summary>
    ''' Designer-only constructor aside, this is the one that binds a source, so m_Source is set
    ''' here before Read_Source uses it.
    ''' </summary>
    Public Sub New(ByVal Source As Unterschrift)
		MyBase.New()
		' Dieser Aufruf ist für den Designer erforderlich.
		InitializeComponent()
        m_Source = Source
        Read_Source()
    End Sub

    Private Sub Read_Source()
        m_Initializing = True
        ComboBoxDienstgrad.Text = m_Source.Dienstgrad
        TextBoxName.Text = m_Source.Name
        m_Initializing = False
    End Sub

    Private Sub ComboBoxDienstgrad_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxDienstgrad.GotFocus
        ' Puts the caret at the end of the text without selecting it when the combo box gets
        ' focus.
        ComboBoxDienstgrad.SelectionStart = ComboBoxDienstgrad.Text.Length
        ComboBoxDienstgrad.SelectionLength = 0
    End Sub

    Private Sub ComboBoxDienstgrad_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxDienstgrad.TextChanged
        If m_Initializing Then
            Return
        End If
        m_Source.Dienstgrad = ComboBoxDienstgrad.Text
    End Sub

    Private Sub TextBoxName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxName.TextChanged
        If m_Initializing Then
            Return
        End If
        m_Source.Name = TextBoxName.Text
    End Sub

    Private Sub UnterschriftEditorItem_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        ComboBoxDienstgrad.SelectionLength = 0
    End Sub

    Private Sub UnterschriftEditorItem_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Splits the width left of a 22-pixel margin in half. For example, Width 422 gives
        ' (400)\2+1 = 201 for the name box. The combo box then starts 1 pixel inside the name
        ' box's right edge and extends 2 pixels past this control's width.
        Dim halfBoxWidth As Integer = (Me.Width - 22) \ 2 + 1
        TextBoxName.Width = halfBoxWidth
        ComboBoxDienstgrad.Left = TextBoxName.Left + TextBoxName.Width - 1
        ComboBoxDienstgrad.Width = Me.Width - ComboBoxDienstgrad.Left + 2
        ' Clears any text selection in the combo box after its size changes.
        ComboBoxDienstgrad.SelectionLength = 0
    End Sub
End Class
