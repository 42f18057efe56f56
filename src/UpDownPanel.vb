''' <summary>
''' Groups move-up, move-down and optional sort buttons and re-raises their clicks as argument-free
''' events. Each property setter stores its value and then calls Visibility_Einstellen, so the
''' layout follows every change. The defaults are left alignment with the sort button hidden.
''' </summary>
Public Class UpDownPanel
    Private m_AlignLeft As Boolean = True
    Private m_SortVisible As Boolean = False

    Public Property AlignLeft() As Boolean
        Get
            Return m_AlignLeft
        End Get
        Set(ByVal value As Boolean)
            m_AlignLeft = value
            Visibility_Einstellen()
        End Set
    End Property

    Public Property SortVisible() As Boolean
        Get
            Return m_SortVisible
        End Get
        Set(ByVal value As Boolean)
            m_SortVisible = value
            Visibility_Einstellen()
        End Set
    End Property

    ''' <summary>
    ''' Positions only the two move buttons, on a 26-pixel grid with a 2-pixel margin; the sort
    ''' button keeps its own location and is only shown or hidden.
    ''' </summary>
    Private Sub Visibility_Einstellen()
        Dim shift As Integer = 0
        If m_SortVisible Then
            Me.ButtonSort.Visible = True
            ' A visible sort button pushes the left-aligned move buttons one slot right, so
            ' MoveDown goes from X 2 to 28 and MoveUp from 28 to 54.
            shift = 26
        Else
            Me.ButtonSort.Visible = False
        End If
        If m_AlignLeft Then
            ButtonMoveDown.Location = New System.Drawing.Point(0 + 2 + shift, 2)
            ButtonMoveUp.Location = New System.Drawing.Point(26 + 2 + shift, 2)
            ButtonMoveDown.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left
            ButtonMoveUp.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left
        Else
            ' Right alignment ignores shift and uses the current width, so a width of 200 gives
            ' 148 and 174; right anchoring keeps them there when the panel resizes.
            ButtonMoveDown.Location = New System.Drawing.Point(Me.Width - 26 - 26, 2)
            ButtonMoveUp.Location = New System.Drawing.Point(Me.Width - 26, 2)
            ButtonMoveDown.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
            ButtonMoveUp.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        End If
    End Sub


    ''' <summary>
    ''' The events carry no sender, so a listener can tell panels apart only by which handler it
    ''' attached.
    ''' </summary>
    Public Event MoveUp()
    Public Event MoveDown()
    Public Event Sort()


    Private Sub ButtonMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMoveUp.Click
        RaiseEvent MoveUp()
    End Sub

    Private Sub ButtonMoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMoveDown.Click
        RaiseEvent MoveDown()
    End Sub

    Private Sub ButtonSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSort.Click
        RaiseEvent Sort()
    End Sub

End Class
