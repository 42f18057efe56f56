''' <summary>
''' Base for the list content of a PatientSelector. Items are expected in ascending Top order,
''' because GetPaintItems searches them from both ends.
''' </summary>
Public MustInherit Class PatientSelectorSource

    Public Event SelectedItem_Changed()
    Public Event Order_Changed()

    Private m_SelectedItem As PatientSelectorItem
    Private m_Items As New PatientSelectorItemList
    Public MustOverride ReadOnly Property AllLabels() As PatientLabelGroupCollection

    Public Sub New()
    End Sub

    Public ReadOnly Property Items() As PatientSelectorItemList
        Get
            Return m_Items
        End Get
    End Property

    Public Property SelectedItem() As PatientSelectorItem
        Get
            Return m_SelectedItem
        End Get
        Set(ByVal value As PatientSelectorItem)
            ' Compared by reference, so assigning the current item again raises no event.
            If m_SelectedItem IsNot value Then
                m_SelectedItem = value
                RaiseEvent SelectedItem_Changed()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Changes the selection without raising SelectedItem_Changed.
    ''' </summary>
    Public Sub SetInternSelected(ByVal value As PatientSelectorItem)
        m_SelectedItem = value
    End Sub

    Public MustOverride Function SetSelectedWithoutEvents(ByVal Lbl As PatientLabel) As Boolean

    Public ReadOnly Property FullHeight() As Integer
        Get
            Return m_Items.Height
        End Get
    End Property

    Public Overridable Sub RaiseOrderChanged()
        RaiseEvent Order_Changed()
    End Sub

    ''' <summary>
    ''' Returns the run of items overlapping the content band from Top to Top + ControlHeight. With
    ''' items at Top 0, 20 and 40, each 20 high, Top 25 and ControlHeight 30 give indexes 1 to 2.
    ''' An empty list gives GetRange(0, 0), which is empty.
    ''' </summary>
    Public Function GetPaintItems(ByVal Top As Integer, ByVal ControlHeight As Integer) As List(Of PatientSelectorItem)
        Dim StartIndex As Integer = 0
        Dim EndIndex As Integer = m_Items.Count - 1

        For Index = 0 To m_Items.Count - 1
            If m_Items(Index).Top + m_Items(Index).Height > Top Then
                StartIndex = Index
                Exit For
            End If
        Next

        For Index = m_Items.Count - 1 To 0 Step -1
            If m_Items(Index).Top < Top + ControlHeight Then
                EndIndex = Index
                Exit For
            End If
        Next

        Return m_Items.GetRange(StartIndex, EndIndex - StartIndex + 1)
    End Function

    ''' <summary>
    ''' MouseTop is in content coordinates, with the scroll offset already added. Items that cannot
    ''' be selected are skipped. A click on no item keeps the current selection.
    ''' </summary>
    Public Sub MouseDown(ByVal MouseTop As Integer)
        Dim Item As PatientSelectorItem = Nothing
        For Each Itm As PatientSelectorItem In Items
            If Itm.CanSelect AndAlso (Itm.Top <= MouseTop AndAlso (Itm.Top + Itm.Height) >= MouseTop) Then
                Item = Itm
                Exit For
            End If
        Next
        If Item IsNot Nothing Then SelectedItem = Item
    End Sub

End Class
