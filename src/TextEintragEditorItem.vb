' Editor row for a single TextEintrag, made of a multi-line text box and an "important" check box.
' Read_Source copies the entry into the controls while m_Initializing suppresses the change
' handlers, so loading does not write back. Typing pushes the text into the entry at once, and
' Validating then normalises the text and reports it. The row height follows the measured height
' of the wrapped text. Entering the control reports it as selected, and the Delete key on the
' button asks for removal.
Imports System.Windows.Forms
<System.ComponentModel.ToolboxItem(False)> _
Public Class TextEintragEditorItem
    Inherits System.Windows.Forms.UserControl
    Implements IEditorControlItem

    Public Event ShouldBeDeleted(ByVal Item As IEditorControlItem) Implements IEditorControlItem.ShouldBeDeleted
    Public Event WasSelected(ByVal Item As IEditorControlItem) Implements IEditorControlItem.WasSelected

    Private m_Source As TextEintrag
    ''' <summary>
    ''' True only while Read_Source fills the controls, so the handlers that would write back into
    ''' the entry exit early.
    ''' </summary>
    Private m_Initializing As Boolean = False

    ''' <summary>
    ''' Shared and never shown; only its Width is read, as the default scroll bar width to subtract
    ''' from the text area.
    ''' </summary>
    Private Shared VBar As New VScrollBar

    Public ReadOnly Property Source() As ChangeListItem Implements IEditorControlItem.Source
        Get
            Return m_Source
        End Get
    End Property

    Private Sub EditorItem_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
        RaiseEvent WasSelected(Me)
    End Sub
    Private Sub Button1_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Button1.KeyUp
        If e.KeyCode = Keys.Delete Then
            RaiseEvent ShouldBeDeleted(Me)
        End If
    End Sub
    ''' <summary>
    ''' Example: box 200 wide with scroll bar 17 gives a measuring width of 183; a measured height
    ''' of 51.4 becomes Round(54.4)=54, so the control is 54 and the box 55; a short text measuring
    ''' 15 becomes 18 and is raised to the minimum of 38.
    ''' </summary>
    Private Sub RefreshTextBoxSize()
        If TextBoxDetails.Text <> "" Then
            Dim TextWidth As Single = TextBoxDetails.Width - VBar.Width
            Dim g As Drawing.Graphics = Me.CreateGraphics
            Dim strFormat As Drawing.StringFormat = New Drawing.StringFormat(Drawing.StringFormat.GenericDefault)
            strFormat.FormatFlags = strFormat.FormatFlags Or Drawing.StringFormatFlags.MeasureTrailingSpaces Or Drawing.StringFormatFlags.FitBlackBox
            Dim TextHoehe As Single = g.MeasureString(TextBoxDetails.Text, TextBoxDetails.Font, New System.Drawing.SizeF(TextWidth, 20000), strFormat).Height
            g.Dispose()
            strFormat.Dispose()
            TextHoehe = CType(Math.Round(TextHoehe + 3), Single)
            Dim iHeight As Integer = Math.Max(38, CType(TextHoehe, Integer))
            Me.Height = iHeight
            ' The text box is kept one pixel taller than the control.
            TextBoxDetails.Height = iHeight + 1
        Else
            Me.Height = 38
            TextBoxDetails.Height = 39
        End If
    End Sub

    Public Sub New()
        MyBase.New()

        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        Me.InitializeComponent()

    End Sub
    Public Sub New(ByVal Source As TextEintrag)
        MyBase.New()
        InitializeComponent()
        m_Source = Source
        Read_Source()
    End Sub
    ''' <summary>
    ''' Sets the colour explicitly as well, because CheckedChanged is suppressed while
    ''' m_Initializing is true.
    ''' </summary>
    Private Sub Read_Source()
        m_Initializing = True
        Me.TextBoxDetails.Text = Me.m_Source.Text
        Me.CheckBoxWichtig.Checked = m_Source.Wichtig
        If m_Source.Wichtig Then
            Me.TextBoxDetails.ForeColor = System.Drawing.Color.Red
        Else
            Me.TextBoxDetails.ForeColor = System.Drawing.Color.Black
        End If
        Call Me.RefreshTextBoxSize()
        m_Initializing = False
    End Sub

    ''' <summary>
    ''' Writes the flag into the entry, which reports the change, then recolours the text red for
    ''' important and black otherwise.
    ''' </summary>
    Private Sub CheckBoxWichtig_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxWichtig.CheckedChanged
        If m_Initializing Then Exit Sub
        m_Source.Wichtig = CheckBoxWichtig.Checked
        If Me.m_Source.Wichtig Then
            Me.TextBoxDetails.ForeColor = System.Drawing.Color.Red
        Else
            Me.TextBoxDetails.ForeColor = System.Drawing.Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the height whenever the box is resized, because a new width changes where the
    ''' text wraps.
    ''' </summary>
    Private Sub TextBoxDetails_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxDetails.Resize
        Call RefreshTextBoxSize()
    End Sub
    ''' <summary>
    ''' Stores the text without reporting a change; the report comes from ValidateText when the box
    ''' is validated.
    ''' </summary>
    Private Sub TextBoxDetails_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxDetails.TextChanged
        If m_Initializing Then Exit Sub
        m_Source.Text = Me.TextBoxDetails.Text
        m_Source.ValidateForNewItem()
    End Sub
    ''' <summary>
    ''' Turns line breaks into spaces and collapses runs of spaces, for example "a" &amp; vbCrLf
    ''' &amp; "b" becomes "a  b" and then "a b"; assigning the result fires TextChanged, which
    ''' stores it before ValidateText reports it.
    ''' </summary>
    Private Sub TextBoxDetails_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxDetails.Validating
        If m_Initializing Then Exit Sub
        Dim strText As String = Me.TextBoxDetails.Text.Replace(vbCr, " ")
        strText = strText.Replace(vbCr, " ")
        strText = strText.Replace(vbLf, " ")
        ' Repeats the replacement because a single pass leaves pairs behind, for example three
        ' spaces become two.
        While strText.IndexOf("  ") > -1
            strText = strText.Replace("  ", " ")
        End While
        Me.TextBoxDetails.Text = strText.Trim
        m_Source.ValidateText()

        Call RefreshTextBoxSize()
    End Sub
End Class
