''' <summary>
''' A form for choosing doctors, with a searchable list of every doctor held by the shared
''' ArztProvider and a list of assigned doctors that the user fills, orders and trims. Both lists
''' hold ArztLabelListViewItem wrappers, and entries in the two lists are matched by the reference
''' of their Lbl. Every focus or selection change ends in SelectArzt, which sets the provider's
''' active doctor, shows its address and colours the two highlight strips. New, edit and delete go
''' through the provider, and its ActiveArztAdded event refills the search list and selects the new
''' entry.
''' </summary>
Public Class frm_Aerzte_Auswaehlen

    ''' <summary>
    ''' Declared WithEvents so that m_Provider_ActiveArztAdded receives the provider's event. It is
    ''' the same object SelectArzt reaches through DataProvider.ArztProvider.
    ''' </summary>
    Private WithEvents m_Provider As ArztProvider

    Private Sub frm_Aerzte_Auswaehlen_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Integer division of the width minus a 43 pixel margin; a width of 843 gives 400. A
        ' column width of -2 makes WinForms size the column to its header and, for the last
        ' column, fill the rest of the list.
        PanelLeft.Width = (Me.Width - 43) \ 2
        ListViewArztauswahl.Columns(0).Width = -2
        ListViewZugeordnete_Aerzte.Columns(0).Width = -2
    End Sub


    ''' <summary>
    ''' These strips stay in the Control colour while no doctor is active and turn red while one is
    ''' active.
    ''' </summary>
    Private m_TopPainter As HighlightPainter = New HighlightPainter()
    Private m_BottomPainter As HighlightPainter = New HighlightPainter()

    Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Enter presses OK and Escape presses Abbrechen.
        Me.AcceptButton = Me.OkAbortPanel1.ButtonOK
        Me.CancelButton = Me.OkAbortPanel1.ButtonAbbrechen

        ' The provider must be assigned before Refill_SuchVorschlaege, which sorts and enumerates
        ' it.
        m_Provider = DataProvider.ArztProvider
        Refill_SuchVorschlaege()

        ' One image list is shared by both lists, so an image index means the same picture in
        ' each, and the order of the Add calls fixes indexes 0, 1 and 2.
        Dim ImgList As New ImageList
        ImgList.ImageSize = New System.Drawing.Size(14, 14)
        ImgList.ColorDepth = ColorDepth.Depth32Bit
        ImgList.Images.Add(My.Resources.Mann)
        ImgList.Images.Add(My.Resources.Frau)
        ImgList.Images.Add(My.Resources.unpers)

        ListViewArztauswahl.SmallImageList = ImgList
        ListViewZugeordnete_Aerzte.SmallImageList = ImgList

        m_TopPainter.Color = SystemColors.Control
        m_BottomPainter.Color = SystemColors.Control
        Me.Controls.Add(m_TopPainter)
        Me.Controls.Add(m_BottomPainter)
        ' The strips are direct children of the form and are brought to the front so that no other
        ' control covers them.
        m_TopPainter.BringToFront()
        m_BottomPainter.BringToFront()
    End Sub

    ''' <summary>
    ''' Activation follows a fixed order: the selection in the given list first, then the selection
    ''' in the other list, and otherwise no active doctor. The address box and the strip colours are
    ''' then read back from the provider's ActiveEditArzt.
    ''' </summary>
    Private Sub SelectArzt(ByVal PreferredListView As ListView)
        Dim LivOther As ListView
        If PreferredListView Is ListViewZugeordnete_Aerzte Then
            LivOther = ListViewArztauswahl
        Else
            LivOther = ListViewZugeordnete_Aerzte
        End If

        If PreferredListView.SelectedItems.Count > 0 Then
            ' The cast holds because every item put into either list in this form is an
            ' ArztLabelListViewItem.
            Dim Elem As ArztLabelListViewItem = PreferredListView.SelectedItems(0)
            Elem.Lbl.SetActive()
        ElseIf LivOther.SelectedItems.Count > 0 Then
            Dim Elem As ArztLabelListViewItem = LivOther.SelectedItems(0)
            Elem.Lbl.SetActive()
        Else
            DataProvider.ArztProvider.SetActive(Nothing)
        End If

        If DataProvider.ArztProvider.ActiveEditArzt Is Nothing Then
            TextBoxAdressansicht.Text = ""
            m_TopPainter.Color = SystemColors.Control
            m_BottomPainter.Color = SystemColors.Control
        Else
            TextBoxAdressansicht.Text = DataProvider.ArztProvider.ActiveEditArzt.AdressAnsicht
            m_TopPainter.Color = Color.Red
            m_BottomPainter.Color = Color.Red
        End If
    End Sub


#Region "Zugeordnete Aerzte"

    Private Sub ListViewZugeordnete_Aerzte_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListViewZugeordnete_Aerzte.Enter
        SelectArzt(ListViewZugeordnete_Aerzte)
    End Sub

    Private Sub ListViewZugeordnete_Aerzte_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListViewZugeordnete_Aerzte.SelectedIndexChanged
        If ListViewZugeordnete_Aerzte.SelectedItems.Count > 0 Then
            ButtonDelete.Enabled = True
            ' The move buttons follow the position of the selection. With three items, index 2
            ' enables Up and disables Down, and a single item disables both.
            If ListViewZugeordnete_Aerzte.SelectedItems(0).Index = 0 Then
                UpDownPanel1.ButtonMoveUp.Enabled = False
            Else
                UpDownPanel1.ButtonMoveUp.Enabled = True
            End If

            If ListViewZugeordnete_Aerzte.SelectedItems(0).Index = ListViewZugeordnete_Aerzte.Items.Count - 1 Then
                UpDownPanel1.ButtonMoveDown.Enabled = False
            Else
                UpDownPanel1.ButtonMoveDown.Enabled = True
            End If

            Dim Item As ArztLabelListViewItem = ListViewZugeordnete_Aerzte.SelectedItems(0)
            ' The selection is mirrored into the search list by label reference. If the search
            ' filter hides that doctor, nothing is mirrored.
            For Each ArztItem As ArztLabelListViewItem In ListViewArztauswahl.Items
                If ArztItem.Lbl Is Item.Lbl Then
                    ArztItem.Selected = True
                    ArztItem.EnsureVisible()
                    Exit For
                End If
            Next
        Else
            ButtonDelete.Enabled = False
            UpDownPanel1.ButtonMoveDown.Enabled = False
            UpDownPanel1.ButtonMoveUp.Enabled = False
        End If
        ' This runs after the mirroring, which fires the other list's handler, so the assigned
        ' list has the last word on the active doctor.
        SelectArzt(ListViewZugeordnete_Aerzte)
    End Sub

#End Region

#Region "Aerzteauswahl"

    Private Sub ListViewArztauswahl_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListViewArztauswahl.Enter
        SelectArzt(ListViewArztauswahl)
    End Sub

    Private Sub ListViewArztauswahl_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListViewArztauswahl.SelectedIndexChanged
        If ListViewArztauswahl.SelectedItems.Count > 0 Then
            ButtonMoveLeft.Enabled = True
            CommandPanel1.DeleteEnabled = True
            CommandPanel1.EditEnabled = True
        Else
            ButtonMoveLeft.Enabled = False
            CommandPanel1.DeleteEnabled = False
            CommandPanel1.EditEnabled = False
        End If
        SelectArzt(ListViewArztauswahl)
    End Sub

    ''' <summary>
    ''' No refresh happens here; the ActiveArztAdded handler does it.
    ''' </summary>
    Private Sub CommandPanel1_AddNew() Handles CommandPanel1.AddNew
        m_Provider.CreateNewArzt()
    End Sub

    Private Sub CommandPanel1_Delete() Handles CommandPanel1.Delete
        If ListViewArztauswahl.SelectedItems.Count = 0 Then
            Exit Sub
        End If

        If MessageBox.Show("Arzt wirklich löschen?", _
                           "Visite", _
                           MessageBoxButtons.YesNo, _
                           MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim item As ArztLabelListViewItem = ListViewArztauswahl.SelectedItems(0)
        ' DeleteActiveArzt acts on the active doctor, so the confirmed selection is made active
        ' first.
        item.Lbl.SetActive()
        m_Provider.DeleteActiveArzt()
    End Sub

    Private Sub CommandPanel1_Edit() Handles CommandPanel1.Edit
        If ListViewArztauswahl.SelectedItems.Count = 0 Then
            Exit Sub
        End If

        Dim Item As ArztLabelListViewItem = ListViewArztauswahl.SelectedItems(0)
        m_Provider.SetActive(Item.Lbl)
        m_Provider.EditActiveArzt()
        ' Runs after editing so the address box shows the changed data.
        SelectArzt(ListViewArztauswahl)

    End Sub

    Private Sub m_Provider_ActiveArztAdded() Handles m_Provider.ActiveArztAdded
        ' Clearing a non-empty search fires TextChanged, which refills the list, so either branch
        ' refills exactly once before the new doctor is searched.
        If TextBoxSuche.Text.Trim <> "" Then
            TextBoxSuche.Text = ""
        Else
            Refill_SuchVorschlaege()
        End If

        For Each Item As ArztLabelListViewItem In ListViewArztauswahl.Items
            If Item.Lbl Is m_Provider.ActiveEditArzt.Label Then
                Item.Selected = True
                Item.EnsureVisible()
                Exit For
            End If
        Next
    End Sub

#End Region

#Region "Suche"

    ''' <summary>
    ''' The provider is sorted before the list is filled, so the search list follows
    ''' ArztLabelComparer order. A doctor matches when every whitespace-separated term occurs in its
    ''' KurzText, ignoring case; "mül ber" matches "Müller Bernd" but not "Müller Anna". Double
    ''' spaces yield empty terms, and IndexOf of an empty string is 0, so those terms match
    ''' everything.
    ''' </summary>
    Private Sub Refill_SuchVorschlaege()
        m_Provider.Sort(New ArztLabelComparer)
        m_Provider.Geaendert = True
        ListViewArztauswahl.Items.Clear()

        If TextBoxSuche.Text.Trim <> "" Then
            Dim SuchItems() As String = TextBoxSuche.Text.Trim.ToLower.Split
            For Each Item As ArztLabel In m_Provider
                Dim SucheText As String = Item.KurzText.ToLower
                Dim Found As Boolean = True
                For Each SuchItem As String In SuchItems
                    If SucheText.IndexOf(SuchItem) = -1 Then
                        Found = False
                        Exit For
                    End If
                Next
                If Found Then
                    ListViewArztauswahl.Items.Add(New ArztLabelListViewItem(Item))
                End If
            Next
        Else
            For Each Item As ArztLabel In m_Provider
                ListViewArztauswahl.Items.Add(New ArztLabelListViewItem(Item))
            Next
        End If
        ' The list was just rebuilt without a selection, so the buttons that need one are
        ' disabled.
        ButtonMoveLeft.Enabled = False
        CommandPanel1.DeleteEnabled = False
        CommandPanel1.EditEnabled = False
    End Sub

    ''' <summary>
    ''' A new wrapper is created because a ListViewItem can belong to only one ListView. A doctor
    ''' already in the assigned list is not added again.
    ''' </summary>
    Private Sub ButtonMoveLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMoveLeft.Click
        If ListViewArztauswahl.SelectedItems.Count > 0 Then
            Dim Item As ArztLabelListViewItem = ListViewArztauswahl.SelectedItems(0)
            Dim Contains As Boolean = False
            For Each CheckItem As ArztLabelListViewItem In ListViewZugeordnete_Aerzte.Items
                If CheckItem.Lbl Is Item.Lbl Then
                    Contains = True
                    Exit For
                End If
            Next
            If Not Contains Then
                Dim NewItem As New ArztLabelListViewItem(Item.Lbl)
                ListViewZugeordnete_Aerzte.Items.Add(NewItem)
                NewItem.Selected = True
            End If
        End If
    End Sub

    Private Sub ButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDelete.Click
        If ListViewZugeordnete_Aerzte.SelectedItems.Count = 0 Then Exit Sub
        Dim Item As ArztLabelListViewItem = ListViewZugeordnete_Aerzte.SelectedItems(0)
        ' Removes the doctor from the assigned list only; it remains in the provider.
        Item.Remove()
    End Sub

    Private Sub UpDownPanel1_MoveDown() Handles UpDownPanel1.MoveDown
        If ListViewZugeordnete_Aerzte.SelectedItems.Count = 0 Then Exit Sub
        Dim Item As ArztLabelListViewItem = ListViewZugeordnete_Aerzte.SelectedItems(0)
        Dim Index As Integer = Item.Index
        ' The button is disabled for the last item, so after removal Index + 1 is at most the new
        ' count. With three items, index 1 is reinserted at 2.
        ListViewZugeordnete_Aerzte.Items.RemoveAt(Index)
        ListViewZugeordnete_Aerzte.Items.Insert(Index + 1, Item)
        Item.Selected = True
    End Sub

    Private Sub UpDownPanel1_MoveUp() Handles UpDownPanel1.MoveUp
        If ListViewZugeordnete_Aerzte.SelectedItems.Count = 0 Then Exit Sub
        Dim Item As ArztLabelListViewItem = ListViewZugeordnete_Aerzte.SelectedItems(0)
        Dim Index As Integer = Item.Index
        ' The button is disabled for index 0, so Index - 1 is never negative.
        ListViewZugeordnete_Aerzte.Items.RemoveAt(Index)
        ListViewZugeordnete_Aerzte.Items.Insert(Index - 1, Item)
        Item.Selected = True
    End Sub

    Private Sub TextBoxSuche_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxSuche.TextChanged
        If TextBoxSuche.Text.Trim = "" Then
            ButtonSuche.Text = "Suchen"
        Else
            ButtonSuche.Text = "Alle"
        End If
        ' Every edit of the search text rebuilds the list, and the button caption tells whether
        ' clicking it will show all doctors.
        Refill_SuchVorschlaege()
    End Sub

    Private Sub ButtonSuche_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSuche.Click
        ' Clearing the text fires TextChanged, which refills the list with every doctor.
        TextBoxSuche.Text = ""
    End Sub

#End Region

End Class
