''' <summary>
''' Holds an editable list of entries, each with a label and a number, and keeps a blank entry at
''' the end for new input. TempItemList stores the items and raises Changed and ItemAdded events. It
''' also decides which items may move or be deleted, so the trailing blank entry stays in last
''' place. FonFaxListe creates its entries, loads them from XML and writes them back, supplies a
''' header control, and skips empty entries when saving or building display text. FonFaxHeader
''' places its second label using the same width split as each editor row.
''' </summary>
Public Class FonFaxHeader
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub FonFaxHeader_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' If Label1.Left is 22 and the width is 444, CBWidth is 212 and Label2 starts at 233, the
        ' same column where each row's number box begins.
        Dim CBWidth As Integer = (Me.Width - Label1.Left) \ 2 + 1
        Label2.Left = Label1.Left + CBWidth - 1
    End Sub
End Class

Public Class FonFaxListe
    Inherits TempItemList(Of FonFax)


    Public Overrides Function CreateNewItem() As ChangeListItem
        ' The list passes itself to each new entry, so the entry knows which list owns it.
        Return New FonFax(Me)
    End Function


#Region " Konstrucktoren "
    Public Sub New()
        ' A fresh list starts with one blank entry ready for input.
        Add(New FonFax(Me))
    End Sub

    Public Sub New(ByVal xNd As Xml.XmlNode)
        Dim xNd1 As Xml.XmlNode
        ' Only child elements named "Eintrag" become entries, and other children are ignored. A
        ' blank entry is then added after them, so loaded lists also end with an input row.
        For Each xNd1 In xNd.ChildNodes
            Select Case xNd1.Name
                Case "Eintrag"
                    Add(New FonFax(Me, xNd1))
            End Select
        Next
        Add(New FonFax(Me))
    End Sub
#End Region

    Public Sub Write_XML(ByVal Writer As System.Xml.XmlTextWriter)
        For Each FF As FonFax In Me
            ' Empty entries, including the trailing blank one, are not saved. The constructor adds
            ' that blank entry back on load.
            If Not FF.IsEmpty Then
                Writer.WriteStartElement("Eintrag")
                FF.Write_XML(Writer)
                Writer.WriteEndElement() ' Eintrag 
            End If
        Next
    End Sub

    Public Overrides Function HeaderControl() As System.Windows.Forms.Control
        Return New FonFaxHeader
    End Function

    Public Overrides Function CanSort() As Boolean
        Return False
    End Function

    Public Overrides Function GetColorStrings() As System.Collections.Generic.List(Of ColorString)
        Dim tmpList As New List(Of ColorString)
        For Each FF As FonFax In Me
            If Not FF.IsEmpty() Then
                ' Each line shows a middle-dot bullet, then the label and the number separated by
                ' " - ".
                tmpList.Add(New ColorString(Chr(183) & " " & FF.Bezeichnung & " - " & FF.Nummer))
            End If
        Next
        Return tmpList
    End Function

End Class

Public MustInherit Class ChangeListItem
    Public MustOverride Function IsEmpty() As Boolean
    Public MustOverride Function CreateControl() As IEditorControlItem
    Public MustOverride Sub ValidateForNewItem()
End Class

Public MustInherit Class ExpandibleItem
    Inherits ChangeListItem

    Public MustOverride Overloads Function CreateControl(ByVal Expanded As Boolean) As IEditorControlItem
End Class

Public MustInherit Class TempItemList(Of T As ChangeListItem)
    Inherits List(Of T)
    Implements ITempItemList

    Public Event Changed(ByVal PropertyName As String) Implements ITempItemList.Changed
    Public Event ItemAdded(ByVal Item As ChangeListItem) Implements ITempItemList.ItemAdded
    Public Event SpecialItemCreated(ByVal NewItem As ExpandibleItem) Implements ITempItemList.SpecialItemCreated

    Public Overridable Sub MoveUp(ByVal Item As ChangeListItem) Implements ITempItemList.MoveUp
        ' Callers are expected to check CanMoveUp or CanMoveDown first, so idx stays within the
        ' range those checks allow.
        Dim idx As Integer = IndexOf(Item)
        RemoveAt(idx)
        Insert(idx - 1, Item)
        RaiseEvent Changed("")
    End Sub

    Public Overridable Sub MoveDown(ByVal Item As ChangeListItem) Implements ITempItemList.MoveDown
        Dim idx As Integer = IndexOf(Item)
        RemoveAt(idx)
        Insert(idx + 1, Item)
        RaiseEvent Changed("")
    End Sub

    Public Function GetItems() As List(Of ChangeListItem) Implements ITempItemList.GetItems
        Dim upList As New List(Of ChangeListItem)
        ' Copies the items into a new list typed as the base class, so changes to the returned
        ' list leave this one unchanged.
        upList.AddRange(Me.ToArray)
        Return upList
    End Function

    Public Sub RemoveItem(ByVal Item As ChangeListItem) Implements ITempItemList.RemoveItem
        Remove(Item)
        RaiseEvent Changed("")
    End Sub

    Public Overridable Sub SortList() Implements ITempItemList.SortList

    End Sub

    Public MustOverride Function CreateNewItem() As ChangeListItem
    Public MustOverride Function CanSort() As Boolean Implements ITempItemList.CanSort
    Public MustOverride Function HeaderControl() As System.Windows.Forms.Control Implements ITempItemList.HeaderControl
    Public MustOverride Function GetColorStrings() As List(Of Visite.ColorString) Implements ITempItemList.GetColorStrings

    Public Sub RaiseSpecialItemCreated(ByVal NewItem As ExpandibleItem)
        RaiseEvent SpecialItemCreated(NewItem)
    End Sub
    Public Sub ValidateForNewItem()
        ' Ein neuer Eintrag wird nur angehängt, wenn:
        '   1. die cListe leer ist;
        '   2. der letzte (leere) Eintrag eine KontaktArt hat
        Dim ValidForNew As Boolean = False
        ' A new entry is added only when the last entry is not empty. Repeated Validating calls
        ' from both fields of the same row therefore add at most one blank entry.
        If Me.Count = 0 Then
            ValidForNew = True
        Else
            Dim LastItem As ChangeListItem = Me.Item(Me.Count - 1)
            If Not LastItem.IsEmpty Then
                ValidForNew = True
            End If
        End If
        If ValidForNew = True Then
            Dim NewItem As ChangeListItem = CreateNewItem()
            Me.Add(NewItem)
            RaiseEvent ItemAdded(NewItem)
        End If
    End Sub

    Public Sub RaiseChanged(ByVal PropertyName As String)
        RaiseEvent Changed(PropertyName)
    End Sub

    Function CanMoveUp(ByVal Item As ChangeListItem) As Boolean Implements ITempItemList.CanMoveUp
        Dim idx As Integer = IndexOf(Item)
        ' The first entry cannot move higher, and the trailing blank entry is never moved.
        If idx = 0 Then Return False
        If idx = Count - 1 Then Return False
        Return True
    End Function

    Function CanMoveDown(ByVal Item As ChangeListItem) As Boolean Implements ITempItemList.CanMoveDown
        Dim idx As Integer = IndexOf(Item)
        ' If Count is 5, only indices 0 to 2 may move down. Index 3 would swap with the blank
        ' entry at 4.
        If idx > Count - 3 Then Return False
        Return True
    End Function

    Function CanDelete(ByVal Item As ChangeListItem) As Boolean Implements ITempItemList.CanDelete
        Dim idx As Integer = IndexOf(Item)
        ' The trailing blank entry cannot be deleted, so there is always a row for new input.
        If idx = Count - 1 Then Return False
        Return True
    End Function
End Class
