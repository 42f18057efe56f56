''' <summary>
''' Edits an ordered list of ChangeListItem entries supplied through Source by showing one created
''' control per entry, stacked with DockStyle.Top inside BorderPanel1.PanelContents, with the list's
''' header control placed in PanelTop. Changes flow both ways: item controls raise WasSelected and
''' ShouldBeDeleted, and UpDownPanel1 raises MoveUp, MoveDown and Sort. Each change is applied both
''' to the panel's child order and to the list itself. The panel's child order is kept as the
''' reverse of list order, and tab indices are rebuilt after each reordering.
''' </summary>
Public Class EintragsEditor

    ''' <summary>
    ''' WithEvents lets the ItemAdded and SpecialItemCreated handlers below follow whichever list is
    ''' assigned through Source.
    ''' </summary>
    Private WithEvents m_Source As ITempItemList
    ''' <summary>
    ''' Cleared during move and sort so that WasSelected events raised while controls are reordered
    ''' do not change the selection.
    ''' </summary>
    Private m_EventsEnabled As Boolean = True
    ''' <summary>
    ''' The highlighted item control, or Nothing; its BackColor is the only selection marker.
    ''' </summary>
    Private m_SelectedControl As Control
    Private m_Host As GroupBox
    Private m_LabelText As String = ""
    Private m_LabelColor As Color = Color.Black

    Public Property Source() As ITempItemList
        Get
            Return m_Source
        End Get
        Set(ByVal value As ITempItemList)
            ' Assigning the same list again does nothing, so the controls are not rebuilt and the
            ' selection survives.
            If m_Source Is value Then Return

            Me.SuspendLayout()
            Me.BorderPanel1.SuspendLayout()
            Me.BorderPanel1.PanelContents.SuspendLayout()

            ' Handlers are detached before clearing so the old controls no longer call back into
            ' this editor.
            For Each C As Control In Me.BorderPanel1.PanelContents.Controls
                Dim IECI As IEditorControlItem = DirectCast(C, IEditorControlItem)
                RemoveHandler IECI.WasSelected, AddressOf Item_WasSelected
                RemoveHandler IECI.ShouldBeDeleted, AddressOf Item_ShouldBeDeleted
            Next

            Me.BorderPanel1.PanelContents.Controls.Clear()
            ' Clears the selection while m_Source still refers to the old list. Passing Nothing
            ' keeps SetSelected from querying that list, and it leaves the sort button disabled
            ' until the CanSort check below.
            SetSelected(Nothing)

            m_Source = value
            Me.PanelTop.Controls.Clear()

            If Not m_Source Is Nothing Then
                If m_Source.CanSort Then
                    Me.UpDownPanel1.SortVisible = True
                    Me.UpDownPanel1.ButtonSort.Enabled = True
                Else
                    Me.UpDownPanel1.SortVisible = False
                    Me.UpDownPanel1.ButtonSort.Enabled = False
                End If

                Dim HeaderControl As Control = m_Source.HeaderControl()
                HeaderControl.Dock = DockStyle.Fill
                Me.PanelTop.Controls.Add(HeaderControl)

                ' Each new control keeps its layout suspended until all of them are in the panel,
                ' so docking is worked out once.
                Dim NewControls As New List(Of Control)
                For Each Itm As ChangeListItem In m_Source.GetItems()
                    Dim ctl As Control = Itm.CreateControl
                    ctl.SuspendLayout()
                    ctl.Dock = DockStyle.Top
                    NewControls.Add(ctl)
                    Dim current As IEditorControlItem = DirectCast(ctl, IEditorControlItem)
                    AddHandler current.WasSelected, AddressOf Item_WasSelected
                    AddHandler current.ShouldBeDeleted, AddressOf Item_ShouldBeDeleted
                Next

                ' Top-docked controls stack from the highest child index downward, so reversing
                ' makes the first list entry the top one. With entries A, B and C, the panel holds
                ' C, B, A at indices 0 to 2 and shows A at the top.
                NewControls.Reverse()
                Me.BorderPanel1.PanelContents.Controls.AddRange(NewControls.ToArray)
                SortTabStopps()
                For Each ctl As Control In NewControls
                    ctl.ResumeLayout()
                Next
            End If

            Me.BorderPanel1.PanelContents.ResumeLayout()
            Me.BorderPanel1.ResumeLayout()
            Me.ResumeLayout()

        End Set
    End Property

    ''' <summary>
    ''' Draws a visual-style border one pixel inside the right and bottom edges so it stays within
    ''' the control's bounds.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim R As New Rectangle(0, 0, Me.Width - 1, Me.Height - 1)

        ControlPaint.DrawVisualStyleBorder(e.Graphics, R)
    End Sub

    ''' <summary>
    ''' Looks up the item control whose Source is the same object as Value; if none matches, the
    ''' selection stays as it is.
    ''' </summary>
    Public Sub SetSelectedControl(ByVal Value As ChangeListItem)
        For Each IECI As IEditorControlItem In Me.BorderPanel1.PanelContents.Controls
            If IECI.Source Is Value then
                SetSelected(DirectCast(IECI, Control))
                Exit For
            End If
        Next 
    End Sub

    ''' <summary>
    ''' Moves the highlight from the old control to the new one and updates the move and sort
    ''' buttons. A non-Nothing selection needs m_Source set, because the buttons query it.
    ''' </summary>
    Private Sub SetSelected(ByVal SelectedControl As Control)
        If m_SelectedControl Is SelectedControl Then Return

        If Not m_SelectedControl Is Nothing Then
            m_SelectedControl.BackColor = SystemColors.Control
        End If

        m_SelectedControl = SelectedControl

        If Not m_SelectedControl Is Nothing Then
            m_SelectedControl.BackColor = SystemColors.Highlight
            Me.BorderPanel1.PanelContents.ScrollControlIntoView(m_SelectedControl)
        End If

        If m_SelectedControl Is Nothing Then
            Me.UpDownPanel1.ButtonMoveDown.Enabled = False
            Me.UpDownPanel1.ButtonMoveUp.Enabled = False
            Me.UpDownPanel1.ButtonSort.Enabled = False
        Else
            Dim SelCtl As IEditorControlItem = DirectCast(SelectedControl, IEditorControlItem)
            Me.UpDownPanel1.ButtonMoveUp.Enabled = m_Source.CanMoveUp(SelCtl.Source)
            Me.UpDownPanel1.ButtonMoveDown.Enabled = m_Source.CanMoveDown(SelCtl.Source)
            Me.UpDownPanel1.ButtonSort.Enabled = m_Source.CanSort
        End If
    End Sub

    ''' <summary>
    ''' Updates only the move buttons and leaves sort alone, for callers that keep the current
    ''' selection.
    ''' </summary>
    Private Sub RefreshUpDown(ByVal SelCtl As IEditorControlItem)
        If SelCtl Is Nothing Then
            Me.UpDownPanel1.ButtonMoveUp.Enabled = False
            Me.UpDownPanel1.ButtonMoveDown.Enabled = False
        Else
            Me.UpDownPanel1.ButtonMoveUp.Enabled = m_Source.CanMoveUp(SelCtl.Source)
            Me.UpDownPanel1.ButtonMoveDown.Enabled = m_Source.CanMoveDown(SelCtl.Source)
        End If
    End Sub

    Private Sub Item_WasSelected(ByVal SelectedControl As IEditorControlItem)
        If m_EventsEnabled = False Then Return
        SetSelected(DirectCast(SelectedControl, Control))
    End Sub

    ''' <summary>
    ''' Deletion happens only if the list allows it. The selection is cleared first, whichever item
    ''' was highlighted, so m_SelectedControl never points at a removed control.
    ''' </summary>
    Private Sub Item_ShouldBeDeleted(ByVal Item As IEditorControlItem)
        If m_Source.CanDelete(Item.Source) Then
            SetSelected(Nothing)

            RemoveHandler Item.WasSelected, AddressOf Item_WasSelected
            RemoveHandler Item.ShouldBeDeleted, AddressOf Item_ShouldBeDeleted

            m_Source.RemoveItem(Item.Source)
            Me.BorderPanel1.PanelContents.Controls.Remove(Item)
        End If
    End Sub

    ''' <summary>
    ''' Relies on the button being enabled only while a control is selected (see SetSelected).
    ''' Moving down means a lower child index, because lower indices dock further down; the list is
    ''' then told to make the same move.
    ''' </summary>
    Private Sub UpDownPanel1_MoveDown() Handles UpDownPanel1.MoveDown
        m_EventsEnabled = False

        Dim SelCtl As IEditorControlItem = DirectCast(m_SelectedControl, IEditorControlItem)
        Dim PrevIndex As Integer = Me.BorderPanel1.PanelContents.Controls.GetChildIndex(SelCtl)
        Me.BorderPanel1.PanelContents.Controls.SetChildIndex(SelCtl, PrevIndex - 1)
        m_Source.MoveDown(SelCtl.Source)

        RefreshUpDown(SelCtl)
        SortTabStopps()
        Me.BorderPanel1.PanelContents.ScrollControlIntoView(SelCtl)
        m_EventsEnabled = True
    End Sub

    ''' <summary>
    ''' Mirror of the move-down handler: a higher child index places the control higher in the
    ''' top-docked stack.
    ''' </summary>
    Private Sub UpDownPanel1_MoveUp() Handles UpDownPanel1.MoveUp
        m_EventsEnabled = False

        Dim SelCtl As IEditorControlItem = DirectCast(m_SelectedControl, IEditorControlItem)
        Dim PrevIndex As Integer = Me.BorderPanel1.PanelContents.Controls.GetChildIndex(SelCtl)
        Me.BorderPanel1.PanelContents.Controls.SetChildIndex(SelCtl, PrevIndex + 1)
        m_Source.MoveUp(SelCtl.Source)

        RefreshUpDown(SelCtl)
        SortTabStopps()
        Me.BorderPanel1.PanelContents.ScrollControlIntoView(SelCtl)
        m_EventsEnabled = True
    End Sub

    ''' <summary>
    ''' Sorts the list, then moves each entry's control to index Max - i so that panel order is
    ''' again the reverse of list order. With three entries, entry 0 goes to index 2 (top) and entry
    ''' 2 to index 0 (bottom).
    ''' </summary>
    Private Sub UpDownPanel1_Sort() Handles UpDownPanel1.Sort
        m_EventsEnabled = False

        Dim SelCtl As IEditorControlItem = DirectCast(m_SelectedControl, IEditorControlItem)
        m_Source.SortList()
        Dim Lst As List(Of ChangeListItem) = m_Source.GetItems
        Dim Max As Integer = Lst.Count - 1
        For i As Integer = Lst.Count - 1 To 0 Step -1
            For Each Current As IEditorControlItem In Me.BorderPanel1.PanelContents.Controls
                If Current.Source Is Lst(i) Then
                    Me.BorderPanel1.PanelContents.Controls.SetChildIndex(Current, Max - i)
                    Exit For
                End If
            Next
        Next

        ' Sort can run with nothing selected, because the Source setter enables the sort button on
        ' its own.
        If Not SelCtl Is Nothing Then
            RefreshUpDown(SelCtl)
        End If

        SortTabStopps()

        If Not SelCtl Is Nothing Then
            Me.BorderPanel1.PanelContents.ScrollControlIntoView(DirectCast(SelCtl, Control))
        End If

        m_EventsEnabled = True
    End Sub

    ''' <summary>
    ''' Adds a control for an entry the list reports as added; child index 0 puts it at the bottom
    ''' of the stack, matching the end of the list. The move buttons are refreshed because the
    ''' selected entry may now be able to move down.
    ''' </summary>
    Private Sub m_Source_ItemAdded(ByVal NewItem As ChangeListItem) Handles m_Source.ItemAdded
        Dim NewControl As Control = NewItem.CreateControl
        Dim IECI As IEditorControlItem = DirectCast(NewControl, IEditorControlItem)

        NewControl.Dock = DockStyle.Top
        Me.BorderPanel1.PanelContents.Controls.Add(NewControl)
        Me.BorderPanel1.PanelContents.Controls.SetChildIndex(NewControl, 0)
        AddHandler IECI.WasSelected, AddressOf Item_WasSelected
        AddHandler IECI.ShouldBeDeleted, AddressOf Item_ShouldBeDeleted

        Me.BorderPanel1.PanelContents.Refresh()

        Dim SelCtl As IEditorControlItem = DirectCast(m_SelectedControl, IEditorControlItem)
        RefreshUpDown(SelCtl)
        SortTabStopps()
    End Sub

    ''' <summary>
    ''' Index 1 places the new control directly above the bottom one, second from the end of the
    ''' stack. Unlike ItemAdded, this handler also makes the new control the selection.
    ''' </summary>
    Private Sub m_Source_SpecialItemCreated(ByVal NewItem As ExpandibleItem) Handles m_Source.SpecialItemCreated
        Dim NewControl As Control = NewItem.CreateControl(True)
        Dim IECI As IEditorControlItem = DirectCast(NewControl, IEditorControlItem)

        NewControl.Dock = DockStyle.Top
        Me.BorderPanel1.PanelContents.Controls.Add(NewControl)
        Me.BorderPanel1.PanelContents.Controls.SetChildIndex(NewControl, 1)
        AddHandler IECI.WasSelected, AddressOf Item_WasSelected
        AddHandler IECI.ShouldBeDeleted, AddressOf Item_ShouldBeDeleted

        Me.BorderPanel1.PanelContents.Refresh()
        SortTabStopps()
        SetSelected(NewControl)
    End Sub

    ''' <summary>
    ''' AutoScroll lets the content panel scroll, which ScrollControlIntoView depends on to bring
    ''' the selection into view.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BorderPanel1.PanelContents.AutoScroll = True
    End Sub

    ''' <summary>
    ''' Sets the tab order to match the visual order: the control at the highest child index, which
    ''' is the top one, gets TabIndex 0. With fewer than two controls nothing is renumbered.
    ''' </summary>
    Private Sub SortTabStopps()
        Dim Max As Integer = Me.BorderPanel1.PanelContents.Controls.Count - 1
        If Max >0 Then
        For i As Integer = Max To 0 Step -1
            Me.BorderPanel1.PanelContents.Controls.Item(i).TabIndex = Max - i
        Next
        End If
    End Sub

    ''' <summary>
    ''' Only stores the label text, colour and host group box; this class reads them nowhere else
    ''' and exposes them through the read-only properties below.
    ''' </summary>
    Public Sub Init(ByVal LabelText As String, ByVal LabelColor As Color, ByVal Host As GroupBox)
        m_LabelText = LabelText
        m_LabelColor = LabelColor
        m_Host = Host
    End Sub

    Public ReadOnly Property Host() As GroupBox
        Get
            Return m_Host
        End Get
    End Property

    Public ReadOnly Property LabelColor() As Color
        Get
            Return m_LabelColor
        End Get
    End Property

    Public ReadOnly Property LabelText() As String
        Get
            Return m_LabelText
        End Get
    End Property
End Class
