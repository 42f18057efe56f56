' Defines the rows of a vertically stacked, owner-drawn patient picker and the list that lays them
' out. PatientSelectorItemList.Add gives each row a Top equal to the summed heights of the rows
' before it. Each Draw or DrawSelected subtracts the caller's scroll offset TopDistance from that
' Top to get a pixel row. Sorted and search rows wrap one PatientLabel each. The station rows form
' a tree: a room holds beds and its own laid-out item list, a bed holds patients, and each patient
' points back to its bed. Patient MoveUp and MoveDown move a patient through that tree, renumber
' the receiving bed through ReOrderPatienten and then call the station's RaiseOrderChanged.
Imports System
Imports System.Collections.Generic
Imports System.Windows.Forms
Imports System.Drawing

''' <summary>
''' Base for every row in the picker. Subclasses report which actions apply (move, delete,
''' Entlassen, select), paint themselves in normal and selected form, and report a vertical span
''' through GetVisibilityTop and GetVisibilityHeight; Top is assigned by
''' PatientSelectorItemList.Add.
''' </summary>
Public MustInherit Class PatientSelectorItem
    ''' <summary>
    ''' Soll angezeigt werden, wenn es sofort den Rechtsklick gibt und es nichts zum selektieren gibt
    ''' </summary>
    Public MustOverride ReadOnly Property CanMoveUp() As Boolean
    ''' <summary>
    ''' Soll angezeigt werden, wenn es sofort den Rechtsklick gibt und es nichts zum selektieren gibt
    ''' </summary>
    Public MustOverride ReadOnly Property CanMoveDown() As Boolean
    Public MustOverride ReadOnly Property CanDelete() As Boolean
    Public MustOverride ReadOnly Property CanEntlassen() As Boolean

    ''' <summary>
    ''' Soll angezeigt werden, wenn es sofort den Rechtsklick gibt und es nichts zum selektieren gibt
    ''' </summary>
    Public MustOverride ReadOnly Property CanSelect() As Boolean

    ''' <summary>
    ''' Soll ausgeführt werden, wenn es sofort den Rechtsklick gibt und es nichts zum selektieren gibt
    ''' </summary>
    Public MustOverride Sub MoveUp()
    ''' <summary>
    ''' Soll ausgeführt werden, wenn es sofort den Rechtsklick gibt und es nichts zum selektieren gibt
    ''' </summary>
    Public MustOverride Sub MoveDown()

    ''' <summary>
    ''' Height of the highlight bar drawn by DrawSelected; the subclasses here return Height, Height
    ''' + 1, Height + 2, or 0 for the spacer.
    ''' </summary>
    Public MustOverride ReadOnly Property SelectionHeight() As Integer
    ''' <summary>
    ''' TopDistance is a scroll offset in the same virtual coordinates as Top, and every drawing
    ''' implementation draws at Top - TopDistance, so Top 48 with TopDistance 30 starts the row at
    ''' pixel 18.
    ''' </summary>
    Public MustOverride Sub Draw(ByVal g As Graphics, ByVal Width As Integer, ByVal TopDistance As Integer, ByVal Ft As Font)
    Public MustOverride Sub DrawSelected(ByVal g As Graphics, ByVal Width As Integer, ByVal TopDistance As Integer, ByVal Ft As Font)
    Public MustOverride Function GetVisibilityTop() As Integer
    Public MustOverride Function GetVisibilityHeight() As Integer
    ''' <summary>
    ''' Virtual y position inside the owning PatientSelectorItemList; it stays 0 until that list's
    ''' Add sets it.
    ''' </summary>
    Private m_Top As Integer = 0
    ''' <summary>
    ''' Row height used for layout; it is 15 unless overridden, and only DistanceItem overrides it
    ''' here.
    ''' </summary>
    Public Overridable ReadOnly Property Height() As Integer
        Get
            Return 15
        End Get
    End Property


    Public Property Top() As Integer
        Get
            Return m_Top
        End Get
        Set(ByVal value As Integer)
            m_Top = value
        End Set
    End Property
End Class

''' <summary>
''' Keeps a running total of row heights so that each added row gets a stacked Top position.
''' </summary>
Public Class PatientSelectorItemList
    Inherits List(Of PatientSelectorItem)

    ''' <summary>
    ''' Sum of Height over the rows added through Add since the last Clear.
    ''' </summary>
    Private m_Height As Integer = 0

    Public ReadOnly Property Height() As Integer
        Get
            Return m_Height
        End Get
    End Property

    ''' <summary>
    ''' Overloads hides List.Add by signature only, so adding through a List(Of PatientSelectorItem)
    ''' reference, AddRange or Insert skips the Top and Height bookkeeping. Example: adding a
    ''' DistanceItem(3) and then two 15-high rows gives Tops 0, 3 and 18 and a list Height of 33.
    ''' </summary>
    Public Overloads Sub Add(ByVal item As PatientSelectorItem)
        MyBase.Add(item)
        ' Top must be set from m_Height before the increment so that it marks the row's upper edge
        ' rather than its lower edge.
        item.Top = m_Height
        m_Height += item.Height
    End Sub

    ''' <summary>
    ''' Resets the height total together with the rows; on an empty list nothing is changed.
    ''' </summary>
    Public Overloads Sub Clear()
        If Count > 0 Then
            MyBase.Clear()
            m_Height = 0
        End If
    End Sub

End Class


''' <summary>
''' Row for one search hit; its label supplies the thumbnail and the short text, and the row cannot
''' be reordered.
''' </summary>
Public Class PatientSuchItem
    Inherits PatientSelectorItem

    Private m_Label As PatientLabel
    Private m_Source As PatientSuchSelectorSource
    Public ReadOnly Property Label() As PatientLabel
        Get
            Return Me.m_Label
        End Get
    End Property

    Public Sub New(ByVal Label As PatientLabel, ByVal Source As PatientSuchSelectorSource)
        Me.m_Label = Label
        Me.m_Source = Source
    End Sub

    Public Overrides ReadOnly Property CanMoveUp() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overrides ReadOnly Property CanMoveDown() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overrides ReadOnly Property CanDelete() As Boolean
        Get
            Return True
        End Get
    End Property

    Public Overrides ReadOnly Property CanEntlassen() As Boolean
        Get
            ' True only when the label's discharge date is earlier than 1/1/1860; an equal or
            ' later date gives False.
            If Me.m_Label.Entlassungsdatum < #1/1/1860# Then Return True
            Return False
        End Get
    End Property

    Public Overrides ReadOnly Property CanSelect() As Boolean
        Get
            Return True
        End Get
    End Property

    Public Overrides Sub MoveDown()
    End Sub

    Public Overrides Sub MoveUp()
    End Sub

    ''' <summary>
    ''' The thumbnail sits at x 4, and the text box starts at x 20, one pixel below the row top.
    ''' With Width 200 the text box is 200 - 5 - 18 = 177 wide and Height tall.
    ''' </summary>
    Public Overrides Sub Draw(ByVal g As System.Drawing.Graphics, ByVal Width As Integer, ByVal TopDistance As Integer, ByVal Ft As System.Drawing.Font)
        g.DrawImage(Me.m_Label.ThumbNail, 4, Me.Top - TopDistance)
        Dim TextRectangle As New RectangleF(20, Me.Top + 1 - TopDistance, Width - 5 - 18, Me.Height)
        g.DrawString(Me.m_Label.KurzText, Ft, Brushes.Black, TextRectangle)
    End Sub

    ''' <summary>
    ''' Draws the thumbnail first, then a highlight bar one pixel wider than the text box and
    ''' SelectionHeight tall, then white text over the bar.
    ''' </summary>
    Public Overrides Sub DrawSelected(ByVal g As System.Drawing.Graphics, ByVal Width As Integer, ByVal TopDistance As Integer, ByVal Ft As System.Drawing.Font)
        g.DrawImage(Me.m_Label.ThumbNail, 4, Me.Top - TopDistance)
        Dim SelectionRectangle As New RectangleF(20, Me.Top - TopDistance, Width - 5 - 17, Me.SelectionHeight)
        Dim TextRectangle As New RectangleF(20, Me.Top + 1 - TopDistance, Width - 5 - 18, Me.Height)
        g.FillRectangle(SystemBrushes.Highlight, SelectionRectangle)
        g.DrawString(Me.m_Label.KurzText, Ft, Brushes.White, TextRectangle)
    End Sub

    ''' <summary>
    ''' The row's own span is its visible span: Top and Height.
    ''' </summary>
    Public Overrides Function GetVisibilityTop() As Integer
        Return Me.Top
    End Function

    Public Overrides Function GetVisibilityHeight() As Integer
        Return Me.Height
    End Function

    ''' <summary>
    ''' One pixel taller than the row, so 16 with the default Height.
    ''' </summary>
    Public Overrides ReadOnly Property SelectionHeight() As Integer
        Get
            Return Me.Height + 1
        End Get
    End Property

End Class

''' <summary>
''' Row for one patient in the sorted and filtered listing built by PatientNormalSelectorSource; its
''' drawing and action flags match PatientSuchItem.
''' </summary>
Public Class SortedPatientSelectorItem
    Inherits PatientSelectorItem

    Private m_Label As PatientLabel
    Private m_Source As PatientNormalSelectorSource
    Public ReadOnly Property Label() As PatientLabel
        Get
            Return Me.m_Label
        End Get
    End Property

    Public Sub New(ByVal Label As PatientLabel, ByVal Source As PatientNormalSelectorSource)
        Me.m_Label = Label
        Me.m_Source = Source
    End Sub

    Public Overrides ReadOnly Property CanMoveUp() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overrides ReadOnly Property CanMoveDown() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overrides ReadOnly Property CanDelete() As Boolean
        Get
            Return True
        End Get
    End Property

    Public Overrides ReadOnly Property CanEntlassen() As Boolean
        Get
            If Me.m_Label.Entlassungsdatum < #1/1/1860# Then Return True
            Return False
        End Get
    End Property

    Public Overrides ReadOnly Property CanSelect() As Boolean
        Get
            Return True
        End Get
    End Property

    Public Overrides Sub MoveDown()
    End Sub

    Public Overrides Sub MoveUp()
    End Sub

    Public Overrides Sub Draw(ByVal g As System.Drawing.Graphics, ByVal Width As Integer, ByVal TopDistance As Integer, ByVal Ft As System.Drawing.Font)
        g.DrawImage(Me.m_Label.ThumbNail, 4, Me.Top - TopDistance)
        Dim TextRectangle As New RectangleF(20, Me.Top + 1 - TopDistance, Width - 5 - 18, Me.Height)
        g.DrawString(Me.m_Label.KurzText, Ft, Brushes.Black, TextRectangle)
    End Sub

    Public Overrides Sub DrawSelected(ByVal g As System.Drawing.Graphics, ByVal Width As Integer, ByVal TopDistance As Integer, ByVal Ft As System.Drawing.Font)
        g.DrawImage(Me.m_Label.ThumbNail, 4, Me.Top - TopDistance)
        Dim SelectionRectangle As New RectangleF(20, Me.Top - TopDistance, Width - 5 - 17, Me.SelectionHeight)
        Dim TextRectangle As New RectangleF(20, Me.Top + 1 - TopDistance, Width - 5 - 18, Me.Height)
        g.FillRectangle(SystemBrushes.Highlight, SelectionRectangle)
        g.DrawString(Me.m_Label.KurzText, Ft, Brushes.White, TextRectangle)
    End Sub

    Public Overrides Function GetVisibilityTop() As Integer
        Return Me.Top
    End Function

    Public Overrides Function GetVisibilityHeight() As Integer
        Return Me.Height
    End Function

    Public Overrides ReadOnly Property SelectionHeight() As Integer
        Get
            Return Me.Height + 1
        End Get
    End Property
End Class


''' <summary>
''' Bed row in the station tree. It owns the ordered list of patients in this bed and a back
''' reference to its room, and it cannot itself be moved, deleted or discharged.
''' </summary>
Public Class StationsBettItem
    Inherits PatientSelectorItem

    ''' <summary>
    ''' The order of this list is the order within the bed; ReOrderPatienten copies it into each
    ''' label's BettSortnummer.
    ''' </summary>
    Private m_Patienten As New List(Of StationsPatientItem)
    Private m_Zimmer As StationsZimmerItem
    Private m_BettNr As Integer
    Public Sub New(ByVal Zimmer As StationsZimmerItem, ByVal BettNr As Integer)
        Me.m_Zimmer = Zimmer
        Me.m_BettNr = BettNr
    End Sub
    Public ReadOnly Property BettNr() As Integer
        Get
            Return Me.m_BettNr
        End Get
    End Property
    Public ReadOnly Property Zimmer() As StationsZimmerItem
        Get
            Return Me.m_Zimmer
        End Get
    End Property
    Public ReadOnly Property Patienten() As List(Of StationsPatientItem)
        Get
            Return Me.m_Patienten
        End Get
    End Property
    Public Overrides ReadOnly Property CanDelete() As Boolean
        Get
            Return False
        End Get
    End Property
    Public Overrides ReadOnly Property CanEntlassen() As Boolean
        Get
            Return False
        End Get
    End Property
    Public Overrides ReadOnly Property CanMoveDown() As Boolean
        Get
            Return False
        End Get
    End Property
    Public Overrides ReadOnly Property CanMoveUp() As Boolean
        Get
            Return False
        End Get
    End Property
    Public Overrides ReadOnly Property CanSelect() As Boolean
        Get
            Return True
        End Get
    End Property
    Public Overrides Sub MoveDown()
    End Sub
    Public Overrides Sub MoveUp()
    End Sub
    ''' <summary>
    ''' Writes this bed's number and each patient's position into the labels, so three patients in
    ''' bed 2 get Bettnummer 2 and BettSortnummer 0, 1 and 2. Run it after every change to
    ''' m_Patienten so that the labels match the list.
    ''' </summary>
    Public Sub ReOrderPatienten()
        Dim Counter As Integer = 0
        For Each Pat As StationsPatientItem In Me.m_Patienten
            Pat.Label.Bettnummer = Me.m_BettNr
            Pat.Label.BettSortnummer = Counter
            Counter += 1
        Next

        ' Is and = share precedence and evaluate left to right, so this reads (m_Zimmer Is
        ' OhneBettZimmer) = False: the room name is written into the labels only for rooms other
        ' than the station's OhneBettZimmer.
        If Me.m_Zimmer Is Me.m_Zimmer.Station.OhneBettZimmer = False Then
            Dim Zimmername As String = Me.m_Zimmer.Text
            For Each Pat As StationsPatientItem In Me.m_Patienten
                Pat.Label.Zimmernummer = Zimmername
            Next
        End If
    End Sub
    ''' <summary>
    ''' Only the bed icon is drawn, two pixels below the row top; the bed row shows no text.
    ''' </summary>
    Public Overrides Sub Draw(ByVal g As System.Drawing.Graphics, ByVal Width As Integer, ByVal TopDistance As Integer, ByVal Ft As System.Drawing.Font)
        g.DrawImage(My.Resources.Bett, 4, Me.Top + 2 - TopDistance)
    End Sub
    ''' <summary>
    ''' The highlight bar starts at x 36, and a frame from x 2 to x 38 surrounds the icon column;
    ''' the icon is drawn last so that it lies on top of the frame.
    ''' </summary>
    Public Overrides Sub DrawSelected(ByVal g As System.Drawing.Graphics, ByVal Width As Integer, ByVal TopDistance As Integer, ByVal Ft As System.Drawing.Font)
        Dim SelectionRectangle As New RectangleF(36, Me.Top - TopDistance, Width - 5 - 33, Me.SelectionHeight)
        Dim IconRectangle As Rectangle = New Rectangle(2, Me.Top - TopDistance, 36, Me.Height + 1)
        g.FillRectangle(SystemBrushes.Highlight, SelectionRectangle)
        g.DrawRectangle(SystemPens.Highlight, IconRectangle)
        g.DrawImage(My.Resources.Bett, 4, Me.Top + 2 - TopDistance)
    End Sub
    ''' <summary>
    ''' A bed reports its room's span: the room header's top, and the header height plus the height
    ''' of the room's item list.
    ''' </summary>
    Public Overrides Function GetVisibilityTop() As Integer
        Return Me.m_Zimmer.Top
    End Function
    Public Overrides Function GetVisibilityHeight() As Integer
        Return Me.m_Zimmer.Height + Me.m_Zimmer.Items.Height
    End Function
    ''' <summary>
    ''' Two pixels taller than the row, so 17 with the default Height.
    ''' </summary>
    Public Overrides ReadOnly Property SelectionHeight() As Integer
        Get
            Return Me.Height + 2
        End Get
    End Property

End Class

''' <summary>
''' Patient row inside a bed; unlike the other patient rows, it can be moved through the station's
''' order of rooms and beds.
''' </summary>
Public Class StationsPatientItem
    Inherits PatientSelectorItem

    Private m_Label As PatientLabel
    ''' <summary>
    ''' MoveUp and MoveDown reassign this when the patient changes beds; Draw and the move flags
    ''' read the bed's patient list through it.
    ''' </summary>
    Private m_Bett As StationsBettItem
    Public ReadOnly Property Bett() As StationsBettItem
        Get
            Return Me.m_Bett
        End Get
    End Property

    Public Sub New(ByVal Label As PatientLabel, ByVal Bett As StationsBettItem)
        Me.m_Label = Label
        Me.m_Bett = Bett
    End Sub

    Public ReadOnly Property Label() As PatientLabel
        Get
            Return Me.m_Label
        End Get
    End Property


    Public Overrides ReadOnly Property CanDelete() As Boolean
        Get
            Return True
        End Get
    End Property
    Public Overrides ReadOnly Property CanEntlassen() As Boolean
        Get
            If Me.m_Label.Entlassungsdatum < #1/1/1860# Then Return True
            Return False
        End Get
    End Property
    ''' <summary>
    ''' False only for the last patient of the last bed of the last room; from every other position
    ''' MoveDown has a target.
    ''' </summary>
    Public Overrides ReadOnly Property CanMoveDown() As Boolean
        Get
            If Me.m_Bett.Patienten.IndexOf(Me) = Me.m_Bett.Patienten.Count - 1 Then
                Dim zi As StationsZimmerItem = Me.m_Bett.Zimmer
                If zi.Betten.IndexOf(Me.m_Bett) = zi.Betten.Count - 1 Then
                    Dim st As PatientStationsSelectorSource = zi.Station
                    If st.Zimmer.IndexOf(zi) = st.Zimmer.Count - 1 Then
                        Return False
                    Else
                        Return True
                    End If
                Else
                    Return True
                End If
            Else
                Return True
            End If
        End Get
    End Property
    ''' <summary>
    ''' Mirror of CanMoveDown: False only for the first patient of the first bed of the first room.
    ''' </summary>
    Public Overrides ReadOnly Property CanMoveUp() As Boolean
        Get
            If Me.m_Bett.Patienten.IndexOf(Me) = 0 Then
                Dim zi As StationsZimmerItem = Me.m_Bett.Zimmer
                If zi.Betten.IndexOf(Me.m_Bett) = 0 Then
                    Dim st As PatientStationsSelectorSource = zi.Station
                    If st.Zimmer.IndexOf(zi) = 0 Then
                        Return False
                    Else
                        Return True
                    End If
                Else
                    Return True
                End If
            Else
                Return True
            End If
        End Get
    End Property
    Public Overrides ReadOnly Property CanSelect() As Boolean
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Moving down goes to a following bed whenever one exists: index 0 of the next bed in this
    ''' room, or else index 0 of the first bed in the next room. Only in the last bed of the last
    ''' room does the patient swap places with the next patient in the same bed. Example: a patient
    ''' at index 0 of bed 1 of 3 moves to index 0 of bed 2, not to index 1 of bed 1.
    ''' </summary>
    Public Overrides Sub MoveDown()
        Dim zi As StationsZimmerItem = Me.m_Bett.Zimmer
        If zi.Betten.IndexOf(Me.m_Bett) = zi.Betten.Count - 1 Then
            Dim st As PatientStationsSelectorSource = zi.Station
            If st.Zimmer.IndexOf(zi) = st.Zimmer.Count - 1 Then
                ' When the patient is already last in the last bed, nothing changes and
                ' RaiseOrderChanged is not called.
                If Me.m_Bett.Patienten.IndexOf(Me) < Me.m_Bett.Patienten.Count - 1 Then
                    ' The index is read before Remove, and Remove shifts later entries down by
                    ' one. Inserting at idx + 1 therefore turns [A, B, C] with A moving into [B,
                    ' A, C].
                    Dim idx As Integer = Me.m_Bett.Patienten.IndexOf(Me)
                    Me.m_Bett.Patienten.Remove(Me)
                    Me.m_Bett.Patienten.Insert(idx + 1, Me)

                    'Sortieren
                    Me.m_Bett.ReOrderPatienten()
                    Me.m_Bett.Zimmer.Station.RaiseOrderChanged()
                End If
            Else
                Dim zIdx As Integer = st.Zimmer.IndexOf(zi)
                Me.m_Bett.Patienten.Remove(Me)
                ' The next room must have at least one bed, because Betten.Item(0) is read
                ' directly.
                st.Zimmer.Item(zIdx + 1).Betten.Item(0).Patienten.Insert(0, Me)
                ' m_Bett is reassigned before ReOrderPatienten, so only the receiving bed is
                ' renumbered and its station notified; the bed left behind keeps its former
                ' BettSortnummer values.
                Me.m_Bett = st.Zimmer.Item(zIdx + 1).Betten.Item(0)

                'Sortieren
                Me.m_Bett.ReOrderPatienten()
                Me.m_Bett.Zimmer.Station.RaiseOrderChanged()
            End If
        Else
            Dim bIdx As Integer = zi.Betten.IndexOf(Me.m_Bett)
            Me.m_Bett.Patienten.Remove(Me)
            zi.Betten.Item(bIdx + 1).Patienten.Insert(0, Me)
            Me.m_Bett = zi.Betten.Item(bIdx + 1)

            'Sortieren
            Me.m_Bett.ReOrderPatienten()
            Me.m_Bett.Zimmer.Station.RaiseOrderChanged()
        End If
    End Sub
    ''' <summary>
    ''' ChangesDone gathers the three branches so that cleanup, renumbering and notification run
    ''' once at the end. None of them runs when the first patient of the first bed of the first room
    ''' is asked to move.
    ''' </summary>
    Public Overrides Sub MoveUp()
        Dim ChangesDone As Boolean = False
        Dim zi As StationsZimmerItem = Me.m_Bett.Zimmer
        If zi.Betten.IndexOf(Me.m_Bett) = 0 Then
            Dim st As PatientStationsSelectorSource = zi.Station
            If st.Zimmer.IndexOf(zi) = 0 Then
                If Me.m_Bett.Patienten.IndexOf(Me) > 0 Then
                    Dim idx As Integer = Me.m_Bett.Patienten.IndexOf(Me)
                    Me.m_Bett.Patienten.Remove(Me)
                    ' Remove first, then Insert at idx - 1: with [A, B, C] and B at index 1, the
                    ' list becomes [B, A, C].
                    Me.m_Bett.Patienten.Insert(idx - 1, Me)
                    ChangesDone = True
                End If
            Else
                Dim zIdx As Integer = st.Zimmer.IndexOf(zi)
                Me.m_Bett.Patienten.Remove(Me)

                ' The target is the last bed of the previous room, and the patient goes to its
                ' first place, not its last.
                Dim NeuesBett As StationsBettItem = st.Zimmer.Item(zIdx - 1).Betten.Item(st.Zimmer.Item(zIdx - 1).Betten.Count - 1)
                NeuesBett.Patienten.Insert(0, Me)
                Me.m_Bett = NeuesBett
                ChangesDone = True
            End If
        Else
            Dim bIdx As Integer = zi.Betten.IndexOf(Me.m_Bett)
            Me.m_Bett.Patienten.Remove(Me)
            ' Within the same room, the patient also lands at index 0 of the previous bed.
            zi.Betten.Item(bIdx - 1).Patienten.Insert(0, Me)
            Me.m_Bett = zi.Betten.Item(bIdx - 1)
            ChangesDone = True
        End If

        If ChangesDone Then
            'Sortieren
            Me.m_Bett.Zimmer.Station.TryDeleteOhneBettZimmer()
            Me.m_Bett.ReOrderPatienten()
            Me.m_Bett.Zimmer.Station.RaiseOrderChanged()
        End If
    End Sub
    ''' <summary>
    ''' Thumbnail at x 20 and text from x 36 leave the column at x 4 for the bed icon. Only the
    ''' first patient of a bed draws that icon, so each bed shows one icon beside its first patient.
    ''' </summary>
    Public Overrides Sub Draw(ByVal g As System.Drawing.Graphics, ByVal Width As Integer, ByVal TopDistance As Integer, ByVal Ft As System.Drawing.Font)
        g.DrawImage(Me.m_Label.ThumbNail, 20, Me.Top + 2 - TopDistance)
        Dim TextRectangle As New RectangleF(36, Me.Top + 1 - TopDistance, Width - 5 - 34, Me.Height)
        g.DrawString(Me.m_Label.KurzText, Ft, Brushes.Black, TextRectangle)
        If Me.m_Bett.Patienten.Item(0) Is Me Then
            g.DrawImage(My.Resources.Bett, 4, Me.Top + 2 - TopDistance)
        End If
    End Sub
    ''' <summary>
    ''' Same layout as Draw, plus a highlight bar from x 36 and a frame around the icon column; the
    ''' bed icon is drawn after the frame.
    ''' </summary>
    Public Overrides Sub DrawSelected(ByVal g As System.Drawing.Graphics, ByVal Width As Integer, ByVal TopDistance As Integer, ByVal Ft As System.Drawing.Font)
        g.DrawImage(Me.m_Label.ThumbNail(), 20, Me.Top + 2 - TopDistance)
        Dim SelectionRectangle As New RectangleF(36, Me.Top - TopDistance, Width - 5 - 33, Me.SelectionHeight)
        Dim TextRectangle As New RectangleF(36, Me.Top + 1 - TopDistance, Width - 5 - 34, Me.Height)
        Dim IconRectangle As Rectangle = New Rectangle(2, Me.Top - TopDistance, 36, Me.Height + 1)
        g.FillRectangle(SystemBrushes.Highlight, SelectionRectangle)
        g.DrawString(Me.m_Label.KurzText, Ft, Brushes.White, TextRectangle)
        g.DrawRectangle(SystemPens.Highlight, IconRectangle)
        If Me.m_Bett.Patienten.Item(0) Is Me Then
            g.DrawImage(My.Resources.Bett, 4, Me.Top + 2 - TopDistance)
        End If
    End Sub
    ''' <summary>
    ''' Like the bed row, a patient reports the whole room's span.
    ''' </summary>
    Public Overrides Function GetVisibilityTop() As Integer
        Return Me.m_Bett.Zimmer.Top
    End Function
    Public Overrides Function GetVisibilityHeight() As Integer
        Return Me.m_Bett.Zimmer.Height + Me.m_Bett.Zimmer.Items.Height
    End Function
    Public Overrides ReadOnly Property SelectionHeight() As Integer
        Get
            Return Me.Height + 2
        End Get
    End Property
End Class

''' <summary>
''' Room header in the station tree. It holds its beds, its own laid-out item list whose Tops start
''' at 0 below the header, and a back reference to its station.
''' </summary>
Public Class StationsZimmerItem
    Inherits PatientSelectorItem

    ''' <summary>
    ''' Shared by every room header and used only by Draw for the green header fill and frame.
    ''' </summary>
    Private Shared TopBrush As Brush = New SolidBrush(Color.FromArgb(51, 166, 49))
    Private Shared TopPen As Pen = New Pen(Color.FromArgb(26, 135, 26))
    Private m_Betten As New List(Of StationsBettItem)
    Private m_Station As PatientStationsSelectorSource
    Private m_Text As String = ""
    ''' <summary>
    ''' Tops in this list are relative to the bottom of the header; GetMouseDownItem and
    ''' GetVisibilityHeight depend on that.
    ''' </summary>
    Private m_Items As New PatientSelectorItemList
    Public ReadOnly Property Items() As PatientSelectorItemList
        Get
            Return Me.m_Items
        End Get
    End Property
    Public ReadOnly Property Text() As String
        Get
            Return Me.m_Text
        End Get
    End Property
    Public Sub New(ByVal Station As PatientStationsSelectorSource, ByVal Text As String)
        Me.m_Station = Station
        Me.m_Text = Text
    End Sub
    Public ReadOnly Property Station() As PatientStationsSelectorSource
        Get
            Return Me.m_Station
        End Get
    End Property
    Public ReadOnly Property Betten() As List(Of StationsBettItem)
        Get
            Return Me.m_Betten
        End Get
    End Property
    Public Overrides ReadOnly Property CanDelete() As Boolean
        Get
            Return False
        End Get
    End Property
    Public Overrides ReadOnly Property CanEntlassen() As Boolean
        Get
            Return False
        End Get
    End Property
    Public Overrides ReadOnly Property CanMoveDown() As Boolean
        Get
            Return False
        End Get
    End Property
    Public Overrides ReadOnly Property CanMoveUp() As Boolean
        Get
            Return False
        End Get
    End Property
    Public Overrides ReadOnly Property CanSelect() As Boolean
        Get
            Return True
        End Get
    End Property
    Public Overrides Sub MoveDown()
    End Sub
    Public Overrides Sub MoveUp()
    End Sub
    ''' <summary>
    ''' Maps a virtual mouse y to the header or to one of the room's items. Example: room Top 100,
    ''' Height 15 and mouse y 120 give RelativTop 5, which falls in the item with Top 0 and Height
    ''' 15. A y above Top also returns the room, because RelativTop is then negative.
    ''' </summary>
    Public Function GetMouseDownItem(ByVal MouseVirtualTop As Integer) As PatientSelectorItem
        Dim RelativTop As Integer = MouseVirtualTop - Me.Top - Me.Height
        If RelativTop < 0 Then
            'Mouse war über Zimmer
            Return Me
        Else
            For Each item As PatientSelectorItem In Me.m_Items
                ' An item's top edge belongs to it and its bottom edge to the next item, so
                ' RelativTop 0 gives the item at Top 0. A point below the last item returns
                ' Nothing.
                If item.Top <= RelativTop AndAlso item.Top + item.Height > RelativTop Then
                    'Mouse war über item
                    Return item
                End If
            Next
        End If
        'Mouse war zwischen items -> keinen zurückgeben
        Return Nothing
    End Function
    ''' <summary>
    ''' Fills and frames the header box from x 2, Width - 5 wide, then moves the box down one pixel
    ''' before drawing the text in white.
    ''' </summary>
    Public Overrides Sub Draw(ByVal g As System.Drawing.Graphics, ByVal Width As Integer, ByVal TopDistance As Integer, ByVal Ft As System.Drawing.Font)
        Dim TextRectangle As New RectangleF(2, Me.Top - TopDistance, Width - 5, Me.Height)
        g.FillRectangle(TopBrush, TextRectangle)
        g.DrawRectangle(TopPen, TextRectangle.X, TextRectangle.Y, TextRectangle.Width, TextRectangle.Height)
        TextRectangle.Offset(0, 1)
        g.DrawString(Me.m_Text, Ft, Brushes.White, TextRectangle)
    End Sub
    ''' <summary>
    ''' The selected form uses the system highlight fill and a dark frame instead of the green brush
    ''' and pen.
    ''' </summary>
    Public Overrides Sub DrawSelected(ByVal g As System.Drawing.Graphics, ByVal Width As Integer, ByVal TopDistance As Integer, ByVal Ft As System.Drawing.Font)
        Dim TextRectangle As New RectangleF(2, Me.Top - TopDistance, Width - 5, Me.Height)
        g.FillRectangle(SystemBrushes.Highlight, TextRectangle)
        g.DrawRectangle(SystemPens.ControlDarkDark, TextRectangle.X, TextRectangle.Y, TextRectangle.Width, TextRectangle.Height)
        TextRectangle.Offset(0, 1)
        g.DrawString(Me.m_Text, Ft, Brushes.White, TextRectangle)
    End Sub
    Public Overrides Function GetVisibilityTop() As Integer
        Return Me.Top
    End Function
    ''' <summary>
    ''' Header plus all of its items, for example 15 + 48 = 63 for a room whose item list totals 48.
    ''' </summary>
    Public Overrides Function GetVisibilityHeight() As Integer
        Return Me.Height + Me.m_Items.Height
    End Function
    ''' <summary>
    ''' The highlight covers exactly the header height.
    ''' </summary>
    Public Overrides ReadOnly Property SelectionHeight() As Integer
        Get
            Return Me.Height
        End Get
    End Property

End Class


''' <summary>
''' Unselectable spacer with a height chosen by the caller; it draws nothing and only shifts the
''' Tops of the rows after it.
''' </summary>
Public Class DistanceItem
    Inherits PatientSelectorItem

    Private m_Height As Integer
    Public Sub New(ByVal Height As Integer)
        MyBase.New()
        Me.m_Height = Height
    End Sub

    Public Overrides ReadOnly Property CanDelete() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overrides ReadOnly Property CanEntlassen() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overrides ReadOnly Property CanMoveDown() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overrides ReadOnly Property CanMoveUp() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overrides ReadOnly Property CanSelect() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overrides Sub MoveDown()
    End Sub

    Public Overrides Sub MoveUp()
    End Sub

    ''' <summary>
    ''' The only Height override here, which is how the spacer's size enters the running total in
    ''' PatientSelectorItemList.Add.
    ''' </summary>
    Public Overrides ReadOnly Property Height() As Integer
        Get
            Return Me.m_Height
        End Get
    End Property

    Public Overrides Sub Draw(ByVal g As System.Drawing.Graphics, ByVal Width As Integer, ByVal TopDistance As Integer, ByVal Ft As System.Drawing.Font)
    End Sub

    Public Overrides Function GetVisibilityTop() As Integer
        Return Me.Top
    End Function

    Public Overrides Function GetVisibilityHeight() As Integer
        Return Me.m_Height
    End Function

    Public Overrides Sub DrawSelected(ByVal g As System.Drawing.Graphics, ByVal Width As Integer, ByVal TopDistance As Integer, ByVal Ft As System.Drawing.Font)
    End Sub

    ''' <summary>
    ''' No highlight bar, which matches CanSelect being False.
    ''' </summary>
    Public Overrides ReadOnly Property SelectionHeight() As Integer
        Get
            Return 0
        End Get
    End Property
End Class

''' <summary>
''' Orders labels by KurzText with String.CompareTo, which compares by the current culture.
''' </summary>
Public Class PatientLabelComparer
    Implements IComparer(Of PatientLabel)

    Public Function Compare(ByVal x As PatientLabel, ByVal y As PatientLabel) As Integer Implements System.Collections.Generic.IComparer(Of PatientLabel).Compare
        Return x.KurzText.CompareTo(y.KurzText)
    End Function
End Class

''' <summary>
''' Orders station patients by the BettSortnummer that ReOrderPatienten assigns, so sorting
''' reproduces each bed's list order.
''' </summary>
Public Class PatientenBettIDComparer
    Implements IComparer(Of StationsPatientItem)

    Public Function Compare(ByVal x As StationsPatientItem, ByVal y As StationsPatientItem) As Integer Implements System.Collections.Generic.IComparer(Of StationsPatientItem).Compare
        Return x.Label.BettSortnummer.CompareTo(y.Label.BettSortnummer)
    End Function
End Class
