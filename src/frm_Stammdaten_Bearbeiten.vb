' Lets the user edit a patient's master data and the ordered list of doctors assigned to that
' patient. Both constructors build the icon list and call Patient_Lesen, which hands the patient
' to the embedded editor and fills ListViewAerzte from XMLPart.Aerzte. The command panel handlers
' then change that collection and the list view together, in the same order, so that a row's
' position in the view always matches its position in the collection. Without a patient, the list
' stays empty and adding doctors does nothing.
Option Explicit On
Option Strict On

''' <summary>
''' Bearbeitet die Stammdaten eines Patienten und die Liste der ihm zugeordneten Ärzte.
''' </summary>
''' <remarks></remarks>
Public Class frm_Stammdaten_Bearbeiten

#Region "Variablen"
    Private m_Initializing As Boolean = False
    ''' <summary>
    ''' Patient being edited; Nothing when the parameterless constructor is used.
    ''' </summary>
    Private m_Source As Patient
#End Region

#Region "Constuctors"

    Public Sub New(ByVal Source As Patient)

        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        Me.AcceptButton = Me.OkAbortPanel1.ButtonOK
        Me.CancelButton = Me.OkAbortPanel1.ButtonAbbrechen

        m_Source = Source

        ' The icons are added in a fixed order (Mann, Frau, unpers), so they sit at image indexes
        ' 0, 1 and 2.
        Dim ImageList1 As New ImageList
        ImageList1.ImageSize = New Size(14, 14)
        ImageList1.ColorDepth = ColorDepth.Depth32Bit
        ImageList1.Images.Add(My.Resources.Mann)
        ImageList1.Images.Add(My.Resources.Frau)
        ImageList1.Images.Add(My.Resources.unpers)

        Me.ListViewAerzte.SmallImageList = ImageList1

        ' Fügen Sie Initialisierungen nach dem Aufruf von InitializeComponent() hinzu.
        Patient_Lesen()

    End Sub

    ''' <summary>
    ''' Leaves m_Source as Nothing, so Patient_Lesen gives the editor Nothing and shows no doctors.
    ''' </summary>
    Public Sub New()

        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        Me.AcceptButton = Me.OkAbortPanel1.ButtonOK
        Me.CancelButton = Me.OkAbortPanel1.ButtonAbbrechen

        Dim ImageList1 As New ImageList
        ImageList1.ImageSize = New Size(14, 14)
        ImageList1.ColorDepth = ColorDepth.Depth32Bit
        ImageList1.Images.Add(My.Resources.Mann)
        ImageList1.Images.Add(My.Resources.Frau)
        ImageList1.Images.Add(My.Resources.unpers)

        Me.ListViewAerzte.SmallImageList = ImageList1

        ' Fügen Sie Initialisierungen nach dem Aufruf von InitializeComponent() hinzu.
        Patient_Lesen()


    End Sub
#End Region

#Region "Methods"

#Region "Form Methods"

    ''' <summary>
    ''' Replaces the list view contents rather than appending to them, so calling it again does not
    ''' create duplicate rows.
    ''' </summary>
    Private Sub Patient_Lesen()
        Stammdaten_Editor1.Patient = m_Source
        ListViewAerzte.Items.Clear()

        If m_Source Is Nothing = False Then
            For Each Arzt As ArztLabel In m_Source.XMLPart.Aerzte
                ListViewAerzte.Items.Add(New ArztLabelListViewItem(Arzt))
            Next
        End If


    End Sub

#End Region

#Region "ToolStript Methods "
    Private Sub CommandPanel1_AddNew() Handles CommandPanel1.AddNew
        If m_Source Is Nothing Then Exit Sub

        Dim frmAerzteAuswaehlen As frm_Aerzte_Auswaehlen

        ' The dialog is prefilled with the current assignments. If it is confirmed, its list
        ' replaces the whole collection, keeping the dialog's order. Each item in it must be an
        ' ArztLabelListViewItem, or the loop cast fails. The dialog is disposed whether or not it
        ' was confirmed.
        frmAerzteAuswaehlen = New frm_Aerzte_Auswaehlen

        For Each Arzt As ArztLabel In m_Source.XMLPart.Aerzte
            frmAerzteAuswaehlen.ListViewZugeordnete_Aerzte.Items.Add(New ArztLabelListViewItem(Arzt))
        Next

        If frmAerzteAuswaehlen.ShowDialog = DialogResult.OK Then
            m_Source.XMLPart.Aerzte.Clear()
            For Each item As ArztLabelListViewItem In frmAerzteAuswaehlen.ListViewZugeordnete_Aerzte.Items
                m_Source.XMLPart.Aerzte.Add(item.Lbl)
            Next
            ListViewAerzte.Items.Clear()

            For Each Arzt As ArztLabel In m_Source.XMLPart.Aerzte
                ListViewAerzte.Items.Add(New ArztLabelListViewItem(Arzt))
            Next

        End If
        frmAerzteAuswaehlen.Dispose()
    End Sub

    Private Sub ListViewAerzte_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListViewAerzte.Resize
        ' A width of -2 makes the ListView size the column to its header, and the last column
        ' fills the remaining width.
        ListViewAerzte.Columns(0).Width = -2
    End Sub

    Private Sub ListViewAerzte_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListViewAerzte.SelectedIndexChanged
        If ListViewAerzte.SelectedItems.Count = 0 Then
            Me.CommandPanel1.DeleteEnabled = False
            Me.CommandPanel1.EditEnabled = False
            CommandPanel1.MoveDownEnabled = False
            CommandPanel1.MoveUpEnabled = False
        Else
            Me.CommandPanel1.DeleteEnabled = True
            Me.CommandPanel1.EditEnabled = True

            ' With a single row, that row is both first and last, so both move buttons are
            ' disabled.
            If ListViewAerzte.SelectedItems(0) Is ListViewAerzte.Items(0) Then
                CommandPanel1.MoveUpEnabled = False
            Else
                CommandPanel1.MoveUpEnabled = True
            End If

            If ListViewAerzte.SelectedItems(0) Is ListViewAerzte.Items(ListViewAerzte.Items.Count - 1) Then
                CommandPanel1.MoveDownEnabled = False
            Else
                CommandPanel1.MoveDownEnabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Delete, Edit and the move handlers read SelectedItems(0). They rely on the buttons being
    ''' enabled only while a row is selected.
    ''' </summary>
    Private Sub CommandPanel1_Delete() Handles CommandPanel1.Delete
        Dim Selected As ArztLabelListViewItem
        Selected = CType(ListViewAerzte.SelectedItems(0), ArztLabelListViewItem)

        m_Source.XMLPart.Aerzte.Remove(Selected.Lbl)
        Selected.Remove()
    End Sub

    Private Sub CommandPanel1_Edit() Handles CommandPanel1.Edit
        Dim Selected As ArztLabelListViewItem
        Selected = CType(ListViewAerzte.SelectedItems(0), ArztLabelListViewItem)

        ' The selected label is made active in the provider before the provider's edit is started.
        DataProvider.ArztProvider.SetActive(Selected.Lbl)
        DataProvider.ArztProvider.EditActiveArzt()
    End Sub

    Private Sub CommandPanel1_MoveDown() Handles CommandPanel1.MoveDown

        Dim Selected As ArztLabelListViewItem
        Dim SelectedIndex As Integer

        Selected = CType(ListViewAerzte.SelectedItems(0), ArztLabelListViewItem)

        ' This view index is also used as the collection index. That holds because the view and
        ' the collection are always changed in step. For example, with three doctors and the first
        ' selected, index 0 is removed and the item is reinserted at 1 in both.
        SelectedIndex = ListViewAerzte.Items.IndexOf(Selected)


        ListViewAerzte.Items.RemoveAt(SelectedIndex)
        ListViewAerzte.Items.Insert(SelectedIndex + 1, Selected)

        ' Remove works by value, so a label that appears twice would move only its first
        ' occurrence.
        m_Source.XMLPart.Aerzte.Remove(Selected.Lbl)
        m_Source.XMLPart.Aerzte.Insert(SelectedIndex + 1, Selected.Lbl)
        ' Removing the row cleared its selection. Selecting it again restores the highlight and
        ' refreshes the move buttons through SelectedIndexChanged.
        Selected.Selected = True


    End Sub

    Private Sub CommandPanel1_MoveUp() Handles CommandPanel1.MoveUp
        Dim Selected As ArztLabelListViewItem
        Dim SelectedIndex As Integer

        Selected = CType(ListViewAerzte.SelectedItems(0), ArztLabelListViewItem)

        SelectedIndex = ListViewAerzte.Items.IndexOf(Selected)

        ListViewAerzte.Items.RemoveAt(SelectedIndex)
        ' MoveUp is disabled on the first row, so SelectedIndex is at least 1 and the new index is
        ' never negative.
        ListViewAerzte.Items.Insert(SelectedIndex - 1, Selected)

        m_Source.XMLPart.Aerzte.Remove(Selected.Lbl)
        m_Source.XMLPart.Aerzte.Insert(SelectedIndex - 1, Selected.Lbl)

        Selected.Selected = True

    End Sub


#End Region

#End Region
End Class
