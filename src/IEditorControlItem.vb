''' <summary>
''' Editor control bound to a read-only ChangeListItem source, raising selection and deletion events
''' that each carry an IEditorControlItem.
''' </summary>
Public Interface IEditorControlItem
    ReadOnly Property Source() As ChangeListItem
    Event WasSelected(ByVal SelectedControl As IEditorControlItem)
    Event ShouldBeDeleted(ByVal SelectedControl As IEditorControlItem)
End Interface
