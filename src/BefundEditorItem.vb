''' <summary>
''' Shows one finding entry as an editor row and writes the user's edits back into that entry. The
''' constructor that takes an entry loads it through Read_Source, which sets m_Initializing so the
''' change handlers skip writing the shown values back. Detail text and date are stored on each
''' change, while category, text and date are validated only on Validating, which tells the entry's
''' parent list. The row's height follows the wrapped detail text through RefreshTextBoxSize.
''' Selection and delete requests are only raised as events, and the listener decides what happens.
''' </summary>
Public Class BefundEditorItem
    Implements IEditorControlItem

    ''' <summary>
    ''' Only its Width is read, as the width of a default vertical scroll bar, shared by all rows.
    ''' </summary>
    Private Shared VBar As New VScrollBar

    '''<summary>
    ''' Wenn gelöscht werden soll
    '''</summary>
    Public Event ShouldBeDeleted(ByVal Item As Visite.IEditorControlItem) Implements Visite.IEditorControlItem.ShouldBeDeleted

    '''<summary>
    ''' Wenn selektiert
    '''</summary>
    Public Event WasSelected(ByVal Item As Visite.IEditorControlItem) Implements Visite.IEditorControlItem.WasSelected

    ''' <summary>
    ''' Only the constructor that takes an entry sets this, so it is Nothing after the parameterless
    ''' one.
    ''' </summary>
    Private m_Source As BefundTextEintrag
    Public ReadOnly Property Source As ChangeListItem Implements Visite.IEditorControlItem.Source
        Get
            Return m_Source
        End Get
    End Property
    ''' <summary>
    ''' True while Read_Source fills the controls, so their Changed handlers do not write the same
    ''' values back.
    ''' </summary>
    Private m_Initializing As Boolean

    Private Sub EditorItem_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter
        RaiseEvent WasSelected(Me)
    End Sub

    ''' <summary>
    ''' The row does not remove itself; whoever handles ShouldBeDeleted removes the entry.
    ''' </summary>
    Private Sub Button1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Button1.KeyUp
        If e.KeyCode = Keys.Delete Then
            RaiseEvent ShouldBeDeleted(Me)
        End If
    End Sub

    '''<summary>
    ''' Konstruktor
    '''</summary>
    Public Sub New()
        Me.m_Initializing = False

        Me.InitializeComponent()
    End Sub

    ''' <summary>
    ''' Sizes the row so all wrapped detail text is visible. The text is measured at the box width
    ''' minus a scroll bar width, with 20000 as the height limit. Then 3 is added, the result is
    ''' rounded, and the row is kept at least 38 high. For a measured 51.4, 54.4 rounds to 54,
    ''' giving row 54, text box 55 and button 57. A measured 20 becomes 38.
    ''' </summary>
    Private Sub RefreshTextBoxSize()
        ' With no text nothing is measured, and the same heights as the 38 minimum are used.
        If Me.TextBoxDetails.Text = "" Then
            Me.Height = 38
            TextBoxDetails.Height = 39
            Button1.Height = 41

            Exit Sub
        End If

        Dim wid As Single = TextBoxDetails.Width - VBar.Width

        Dim Grafik As Graphics = Me.CreateGraphics()
        Dim MessFormat As New StringFormat(StringFormat.GenericDefault)
        MessFormat.FormatFlags = MessFormat.FormatFlags Or StringFormatFlags.MeasureTrailingSpaces Or StringFormatFlags.FitBlackBox

        Dim TextHoehe As Single = Grafik.MeasureString(Me.TextBoxDetails.Text, TextBoxDetails.Font, New SizeF(wid, 20000), MessFormat).Height
        Grafik.Dispose()
        MessFormat.Dispose()
        TextHoehe = Math.Round(TextHoehe + 3)

        Dim VerwendeteGroesse As Integer = Math.Max(38, CInt(TextHoehe))

        Me.Height = VerwendeteGroesse
        TextBoxDetails.Height = VerwendeteGroesse + 1
        Me.Button1.Height = VerwendeteGroesse + 3
    End Sub

    Private WithEvents m_BefundStichworte As BefundStichwortListe

    Private Sub m_BefundStichworte_Changed() Handles m_BefundStichworte.Changed
        Me.TextBoxKategorie.AutoCompleteCustomSource = m_BefundStichworte.AutoCompleteCollection
    End Sub

    '''<summary>
    ''' Konstruktor
    '''</summary>
    Public Sub New(ByVal Source As BefundTextEintrag)
        Me.m_Initializing = False

        Me.InitializeComponent()
        Me.m_Source = Source
        ' Assigning to the WithEvents field subscribes Changed, so the autocomplete list follows
        ' later edits of the keyword list.
        m_BefundStichworte = DataProvider.BefundStichworte
        Me.TextBoxKategorie.AutoCompleteCustomSource = m_BefundStichworte.AutoCompleteCollection
        Me.TextBoxKategorie.AutoCompleteMode = AutoCompleteMode.SuggestAppend

        ' Must come after m_Source is set, since it reads every value from it.
        Call Me.Read_Source()
    End Sub

    Private Sub Read_Source()
        Me.m_Initializing = True
        Me.TextBoxDetails.Text = Me.m_Source.Text
        Me.TextBoxKategorie.Text = Me.m_Source.Kategorie
        Me.CheckBoxWichtig.Checked = Me.m_Source.Wichtig
        Dim BaseDate As New Date(1860, 1, 1)
        ' An unset date (Date default, year 1) falls before this base and is shown as empty.
        If Me.m_Source.Datum < BaseDate Then
            Me.TextBoxDatum.Text = ""
        Else
            Me.TextBoxDatum.Text = Me.m_Source.Datum.ToShortDateString
        End If
        If Me.m_Source.Wichtig = True Then
            Me.TextBoxDetails.ForeColor = Color.Red
            Me.TextBoxKategorie.ForeColor = Color.Red
            Me.TextBoxDatum.Highlighted = True
        Else
            Me.TextBoxDetails.ForeColor = Color.Black
            Me.TextBoxKategorie.ForeColor = Color.Black
            Me.TextBoxDatum.Highlighted = False
        End If

        Me.RefreshTextBoxSize()

        Me.m_Initializing = False
    End Sub

    Private Sub CheckBoxWichtig_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxWichtig.CheckedChanged
        If Me.m_Initializing = True Then
            Return
        End If

        m_Source.Wichtig = CheckBoxWichtig.Checked

        If Me.m_Source.Wichtig = True Then
            Me.TextBoxDetails.ForeColor = Color.Red
            Me.TextBoxKategorie.ForeColor = Color.Red
            TextBoxDatum.Highlighted = True
        Else
            Me.TextBoxDetails.ForeColor = Color.Black
            Me.TextBoxKategorie.ForeColor = Color.Black
            TextBoxDatum.Highlighted = False
        End If
    End Sub

    Private Sub TextBoxKategorie_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxKategorie.Validating
        If Me.m_Initializing = True Then
            Return
        End If

        ' Without a keyword list, or with a blank entry, the text is stored without lookup.
        If m_BefundStichworte Is Nothing OrElse TextBoxKategorie.Text.Trim() = "" Then
            m_Source.Kategorie = TextBoxKategorie.Text
            ' Keine Vorgaben vorhanden, folglich auch nix zu vergleichen
        Else
            ' The index found in the lowercase list is used in ShortWordsNormal, so both lists
            ' must stay in the same order. For example, "labor" typed by the user finds "Labor",
            ' which is then stored and shown.
            Dim Index As Integer = m_BefundStichworte.ShortWordsLower.IndexOf(TextBoxKategorie.Text.Trim().ToLower())
            If Index = -1 Then
                ' Whether or not the user keeps the new word, the trimmed text becomes the entry's
                ' category.
                If MessageBox.Show("Neue Kategorie gefunden: " + TextBoxKategorie.Text.Trim() + vbNewLine + "Soll dieses Wort dauerhaft gespeichert werden?", "Visite", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    m_BefundStichworte.Edit(TextBoxKategorie.Text.Trim())
                End If
                ' Ansonsten müssen wir das Wort hinzufügen
                m_Source.Kategorie = TextBoxKategorie.Text.Trim()
            Else
                m_Source.Kategorie = m_BefundStichworte.ShortWordsNormal(Index)
                ' Bei Gross/Kleinschreibung auf richtige geänderte Version setzen
                TextBoxKategorie.Text = m_Source.Kategorie
            End If
        End If

        Me.m_Source.ValidateKategorie()
    End Sub

    Private Sub TextBoxDetails_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxDetails.Resize
        Me.RefreshTextBoxSize()
    End Sub

    Private Sub TextBoxDetails_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxDetails.TextChanged
        If Me.m_Initializing = True Then
            Return
        End If

        m_Source.Text = TextBoxDetails.Text
        m_Source.ValidateText()
    End Sub

    Private Sub TextBoxDetails_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxDetails.Validating
        If Me.m_Initializing = True Then
            Return
        End If

        ' Turns line breaks into spaces, collapses runs of spaces and trims. For example, "a" + CR
        ' + LF + "  b" becomes "a b". Assigning the result raises TextChanged, which stores it in
        ' the entry.
        Dim Buf As String = TextBoxDetails.Text.Replace(vbCr, " ")
        Buf = Buf.Replace(vbCr, " ")
        Buf = Buf.Replace(vbLf, " ")
        While Buf.IndexOf("  ") > -1
            Buf = Buf.Replace("  ", " ")
        End While
        TextBoxDetails.Text = Buf.Trim()
        Me.RefreshTextBoxSize()

        m_Source.ValidateText()
    End Sub

    ''' <summary>
    ''' Datum is updated on each change by the user, while the parent is only notified on
    ''' Validating. Showing the stored date in Read_Source leaves it as it is.
    ''' </summary>
    Private Sub TextBoxDatum_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxDatum.TextChanged
        If Me.m_Initializing = True Then
            Return
        End If

        ' How ParsedDate treats unparsable text decides what is stored here.
        Dim Buffer As New ParsedDate(TextBoxDatum.Text)
        m_Source.Datum = Buffer.Datum

    End Sub

    Private Sub TextBoxDatum_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxDatum.Validating
        If Me.m_Initializing = True Then
            Return
        End If

        ' Only raises the Datum change. Unlike text and category, a date does not trigger
        ' ValidateForNewItem.
        m_Source.ValidateDatum()

    End Sub

    Private Sub TextBoxKategorie_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxKategorie.TextChanged

    End Sub
End Class
