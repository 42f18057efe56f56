''' <summary>
''' Editor row bound to one EinfachTextEintrag. Construction copies the entry's text into
''' TextBoxDetails with m_Initializing set, so the load does not echo back as an edit. Each later
''' keystroke writes the box text into the entry and calls ValidateText, and leaving the box calls
''' ValidateText again. Entering the row raises WasSelected, and pressing Delete while Button1 has
''' focus raises ShouldBeDeleted, so any listener can react.
''' </summary>
Public Class EinfachTextEintragEditorItem
    Implements IEditorControlItem
    Public Event ShouldBeDeleted As IEditorControlItem.ShouldBeDeletedEventHandler Implements IEditorControlItem.ShouldBeDeleted
    Public Event WasSelected As IEditorControlItem.WasSelectedEventHandler Implements IEditorControlItem.WasSelected


    Private m_Source As EinfachTextEintrag
    Private m_Initializing As Boolean = False

    Private Sub EditorItem_Enter(sender As Object, e As System.EventArgs) Handles MyBase.Enter
        RaiseEvent WasSelected(Me)
    End Sub
    Private Sub Button1_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Button1.KeyUp
        If e.KeyCode = Keys.Delete Then
            RaiseEvent ShouldBeDeleted(Me)
        End If
    End Sub
    Public Sub New()

        InitializeComponent()
    End Sub
    Public Sub New(Source As EinfachTextEintrag)
        InitializeComponent()
        m_Source = Source
        Read_Source()


    End Sub
    Private Sub Read_Source()
        m_Initializing = True

        TextBoxDetails.Text = m_Source.Text

        m_Initializing = False
    End Sub

    Private Sub TextBoxDetails_TextChanged(sender As Object, e As System.EventArgs) Handles TextBoxDetails.TextChanged
        If m_Initializing Then Exit Sub

        m_Source.Text = TextBoxDetails.Text
        m_Source.ValidateText()
    End Sub

    Private Sub TextBoxDetails_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles TextBoxDetails.Validating
        m_Source.ValidateText()
    End Sub

    Public ReadOnly Property Source As ChangeListItem Implements IEditorControlItem.Source
        Get
            Return m_Source
        End Get
    End Property
End Class
