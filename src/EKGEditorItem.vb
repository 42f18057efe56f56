' Shell: only what the build needs, empty bodies. Issue 6 (ECG and lab findings) replaces it.
Public Class EKGEditorItem
    Inherits UserControl
    Implements IEditorControlItem
    Public Event WasSelected(ByVal SelectedControl As IEditorControlItem) Implements IEditorControlItem.WasSelected
    Public Event ShouldBeDeleted(ByVal SelectedControl As IEditorControlItem) Implements IEditorControlItem.ShouldBeDeleted
    Public Sub New(ByVal Befund As EKGBefund, ByVal Expanded As Boolean)
    End Sub
    Public ReadOnly Property Source() As ChangeListItem Implements IEditorControlItem.Source
        Get
            Return Nothing
        End Get
    End Property
End Class
