' Contract for an ordered list of ChangeListItem entries that can be moved, removed and sorted,
' and that raises change, addition and special-item events.
Imports System.Windows.Forms

Public Interface ITempItemList
    Event Changed(ByVal PropertyName As String)
    Event ItemAdded(ByVal NewItem As ChangeListItem)
    Event SpecialItemCreated(ByVal NewItem As ExpandibleItem)
    ''' <summary>
    ''' Boolean checks let callers test an item before calling MoveUp, MoveDown or RemoveItem.
    ''' </summary>
    Function CanMoveUp(ByVal Item As ChangeListItem) As Boolean
    Function CanMoveDown(ByVal Item As ChangeListItem) As Boolean
    Function CanDelete(ByVal Item As ChangeListItem) As Boolean
    Sub MoveUp(ByVal Item As ChangeListItem)
    Sub MoveDown(ByVal Item As ChangeListItem)
    Sub RemoveItem(ByVal Item As ChangeListItem)
    Function GetItems() As List(Of ChangeListItem)
    Function CanSort() As Boolean
    Sub SortList()
    ''' <summary>
    ''' Control resolves through the System.Windows.Forms import.
    ''' </summary>
    Function HeaderControl() As Control
    Function GetColorStrings() As List(Of ColorString)
End Interface
