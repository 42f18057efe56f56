''' <summary>
''' Binds one MedikamentVerordnung to a row of text boxes so it can be edited in place. The
''' constructor copies the record's fields into the boxes, and from then on each TextChanged handler
''' writes its box back to the matching field. Leaving any bound box calls the record's
''' ValidateForNewItem. The row tells its host editor through the IEditorControlItem events when it
''' gains focus or when Delete is released on Button1. It never removes itself.
''' </summary>
Public Class MedikamentEditorItem
    Implements IEditorControlItem

    ''' <summary>
    ''' Leaves m_Source unset and does not call Read_Source, so no record is bound to the boxes.
    ''' </summary>
    Public Sub New()
        'required for Windows.Forms Class Composition Designer support
        Me.InitializeComponent()
    End Sub

    Public Sub New(ByVal Source As MedikamentVerordnung)
        'required for Windows.Forms Class Composition Designer support
        Me.InitializeComponent()

        ' m_Source must be assigned before Read_Source, which reads every field from it.
        m_Source = Source
        Me.Read_Source()
    End Sub

#Region " Vars for Items in Editor "
    Public Event ShouldBeDeleted(ByVal Origin As IEditorControlItem) Implements IEditorControlItem.ShouldBeDeleted
    Public Event WasSelected(ByVal Origin As IEditorControlItem) Implements IEditorControlItem.WasSelected

    Private m_Source As MedikamentVerordnung
    ''' <summary>
    ''' While True, the TextChanged handlers skip writing back. Setting Text in code raises
    ''' TextChanged just as typing does.
    ''' </summary>
    Private m_Initializing As Boolean = False

    ''' <summary>
    ''' Returns the bound record itself, typed as the interface's ChangeListItem, so the host can
    ''' tell which record this row edits.
    ''' </summary>
    Public ReadOnly Property Source() As ChangeListItem Implements IEditorControlItem.Source
        Get
            Return Me.m_Source
        End Get
    End Property

    ''' <summary>
    ''' Enter is raised when focus moves into this control or any of its child boxes, so clicking
    ''' into any field selects the row.
    ''' </summary>
    Private Sub EditorItem_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
        RaiseEvent WasSelected(Me)
    End Sub

    Private Sub Button1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Button1.KeyUp
        ' Only Button1 listens for the key. Delete pressed inside a text box edits its text and
        ' does not ask for deletion.
        If e.KeyCode = Keys.Delete Then
            RaiseEvent ShouldBeDeleted(Me)
        End If

    End Sub
#End Region

#Region " Befuellen der Felder "
    ''' <summary>
    ''' Copies the record into the boxes without echoing the values back to it.
    ''' </summary>
    Private Sub Read_Source()
        Me.m_Initializing = True

        Me.TextBoxMedikament.Text = Me.m_Source.Medikament
        Me.TextBoxFrueh.Text = Me.m_Source.Frueh
        Me.TextBoxMittag.Text = Me.m_Source.Mittag
        Me.TextBoxAbend.Text = Me.m_Source.Abend
        Me.TextBoxNacht.Text = Me.m_Source.Nacht
        Me.TextBoxHinweise.Text = Me.m_Source.Hinweise

        Me.m_Initializing = False
    End Sub
#End Region

#Region " Events "
    Private Sub TextBoxMedikament_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxMedikament.TextChanged
        ' During Read_Source this returns early, so filling the box does not reassign the value it
        ' was just read from.
        If Me.m_Initializing Then Return

        Me.m_Source.Medikament = Me.TextBoxMedikament.Text
    End Sub

    Private Sub TextBoxFrueh_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxFrueh.TextChanged
        If Me.m_Initializing Then Return

        Me.m_Source.Frueh = Me.TextBoxFrueh.Text
    End Sub

    Private Sub TextBoxMittag_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxMittag.TextChanged
        If Me.m_Initializing Then Return

        Me.m_Source.Mittag = Me.TextBoxMittag.Text
    End Sub

    Private Sub TextBoxAbend_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxAbend.TextChanged
        If Me.m_Initializing Then Return

        Me.m_Source.Abend = Me.TextBoxAbend.Text
    End Sub

    Private Sub TextBoxNacht_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxNacht.TextChanged
        If Me.m_Initializing Then Return

        Me.m_Source.Nacht = Me.TextBoxNacht.Text
    End Sub

    Private Sub TextBoxHinweise_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxHinweise.TextChanged
        If Me.m_Initializing Then Return

        Me.m_Source.Hinweise = Me.TextBoxHinweise.Text
    End Sub

    Private Sub TextBoxMedikament_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxMedikament.Validating
        ' CancelEventArgs.Cancel is never set, so focus always leaves the field whatever
        ' ValidateForNewItem finds.
        Me.m_Source.ValidateForNewItem()
    End Sub

    Private Sub TextBoxFrueh_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxFrueh.Validating
        Me.m_Source.ValidateForNewItem()
    End Sub

    Private Sub TextBoxMittag_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxMittag.Validating
        Me.m_Source.ValidateForNewItem()
    End Sub

    Private Sub TextBoxAbend_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxAbend.Validating
        Me.m_Source.ValidateForNewItem()
    End Sub

    Private Sub TextBoxNacht_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxNacht.Validating
        Me.m_Source.ValidateForNewItem()
    End Sub

    Private Sub TextBoxSonderverordnung_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Me.m_Source.ValidateForNewItem()
    End Sub

    Private Sub TextBoxHinweise_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxHinweise.Validating
        Me.m_Source.ValidateForNewItem()
    End Sub

#End Region


End Class
