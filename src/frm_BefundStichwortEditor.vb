''' <summary>
''' Lets the user edit an ordered list of BefundStichwort items in a list box. Selecting an item
''' loads it into BefundStichwortEditor1 and sets which CommandPanel1 buttons are enabled. The add,
''' delete and move handlers change the list and then set the selection, which runs the selection
''' handler again to refresh the editor and buttons.
''' </summary>
Public Class frm_BefundStichwortEditor
    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Me.AcceptButton = OkAbortPanel1.ButtonOK
        Me.CancelButton = OkAbortPanel1.ButtonAbbrechen

    End Sub
    Public Sub New(ByVal OrigStichworte As BefundStichwortListe)
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Me.AcceptButton = OkAbortPanel1.ButtonOK
        Me.CancelButton = OkAbortPanel1.ButtonAbbrechen
        ' Each original item is passed to the BefundStichwort constructor, so the list box holds
        ' new objects rather than the ones in OrigStichworte.
        For Each Stichwort As BefundStichwort In OrigStichworte
            Me.ListBoxStichworte.Items.Add(New BefundStichwort(Stichwort))
        Next
    End Sub
    Private Sub ListBoxStichworte_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBoxStichworte.SelectedIndexChanged
        ' SelectedIndex is -1 when nothing is selected, and the editor and buttons are then left
        ' as they are.
        If Me.ListBoxStichworte.SelectedIndex = -1 Then
            Return
        End If
        Dim CurrentStichwort As BefundStichwort = Me.ListBoxStichworte.SelectedItem
        Me.BefundStichwortEditor1.BefundStichwort = CurrentStichwort
        Me.CommandPanel1.DeleteEnabled = True
        ' Items are compared by reference. The first item disables MoveUp and the last disables
        ' MoveDown, and a single item disables both, so the move handlers never get an index out
        ' of range.
        If CurrentStichwort Is Me.ListBoxStichworte.Items(0) Then Me.CommandPanel1.MoveUpEnabled = False Else Me.CommandPanel1.MoveUpEnabled = True
        If CurrentStichwort Is Me.ListBoxStichworte.Items(Me.ListBoxStichworte.Items.Count - 1) Then Me.CommandPanel1.MoveDownEnabled = False Else Me.CommandPanel1.MoveDownEnabled = True
    End Sub

    Private Sub CommandPanel1_AddNew() Handles CommandPanel1.AddNew
        Dim NewStichwort As BefundStichwort
        Dim Index As Integer = Me.ListBoxStichworte.SelectedIndex
        NewStichwort = New BefundStichwort
        ' With index 2 selected, the new item goes to index 3. With nothing selected, it is
        ' appended. Selecting it then loads it into the editor.
        If Index = -1 Then
            Me.ListBoxStichworte.Items.Add(NewStichwort)
        Else
            Me.ListBoxStichworte.Items.Insert(Index + 1, NewStichwort)
        End If
        Me.ListBoxStichworte.SelectedItem = NewStichwort
    End Sub

    Private Sub CommandPanel1_Delete() Handles CommandPanel1.Delete
        Dim Index As Integer
        Index = Me.ListBoxStichworte.SelectedIndex
        Me.ListBoxStichworte.Items.RemoveAt(Index)
        ' Removing index 3 selects index 2, and removing index 0 selects the new first item. If
        ' the list is now empty, index 0 is not below a count of 0, so the editor is cleared.
        If Index > 0 Then Index -= 1
        If Index > -1 AndAlso Index < Me.ListBoxStichworte.Items.Count Then
            Me.ListBoxStichworte.SelectedIndex = Index
        Else
            Me.BefundStichwortEditor1.BefundStichwort = Nothing
            Me.CommandPanel1.DeleteEnabled = False

        End If
    End Sub

    Private Sub CommandPanel1_MoveDown() Handles CommandPanel1.MoveDown
        Dim CurrentStichwort As BefundStichwort
        Dim Index As Integer
        CurrentStichwort = Me.ListBoxStichworte.SelectedItem
        Index = Me.ListBoxStichworte.SelectedIndex
        Me.ListBoxStichworte.Items.RemoveAt(Index)
        ' For example, the item at index 1 is removed and reinserted at index 2.
        Me.ListBoxStichworte.Items.Insert(Index + 1, CurrentStichwort)
        Me.ListBoxStichworte.SelectedIndex = Index + 1
    End Sub

    Private Sub CommandPanel1_MoveUp() Handles CommandPanel1.MoveUp
        Dim CurrentStichwort As BefundStichwort
        Dim Index As Integer
        CurrentStichwort = Me.ListBoxStichworte.SelectedItem
        Index = Me.ListBoxStichworte.SelectedIndex
        Me.ListBoxStichworte.Items.RemoveAt(Index)
        Me.ListBoxStichworte.Items.Insert(Index - 1, CurrentStichwort)
        Me.ListBoxStichworte.SelectedIndex = Index - 1


    End Sub

    Private Sub BefundStichwortEditor1_Wort_Geaendert() Handles BefundStichwortEditor1.Wort_Geaendert
        Dim CurrentStichwort As BefundStichwort
        Dim Index As Integer
        CurrentStichwort = Me.ListBoxStichworte.SelectedItem
        Index = Me.ListBoxStichworte.SelectedIndex
        ' Reinserting the same object at the same index makes the list box show its changed text.
        ' Reselecting keeps it in the editor.
        Me.ListBoxStichworte.Items.RemoveAt(Index)
        Me.ListBoxStichworte.Items.Insert(Index, CurrentStichwort)
        Me.ListBoxStichworte.SelectedIndex = Index
    End Sub
End Class
