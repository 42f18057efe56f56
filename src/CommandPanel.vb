''' <summary>
''' Turns clicks on the panel's seven buttons into parameterless events (AddNew, Delete, MoveUp,
''' MoveLeft, MoveRight, MoveDown, Edit), so the host carries out the actual actions. The host
''' switches each button on or off through properties that read and write that button's Enabled
''' directly, with nothing stored in the class. Visibility of the move buttons and of the add/delete
''' pair is kept in three Boolean fields. Each of their setters stores its flag and then calls
''' Visibility_Einstellen, which rebuilds visibility and positions from all three flags together.
''' The Edit button's visibility is set directly and stays outside that layout.
''' </summary>
Public Class CommandPanel
    'Events
    Event AddNew()
    Event Delete()
    Event MoveUp()
    Event MoveLeft()
    Event MoveRight()
    Event MoveDown()
    Event Edit()


    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    'Member
    Private m_LeftRightVisible As Boolean = True
    ''' <summary>
    ''' These flags and m_LeftRightVisible start as True, but nothing lays out the buttons from them
    ''' until one of the three visibility setters runs. Until then the designer's positions and
    ''' visibility apply.
    ''' </summary>
    Private m_UpDownVisible As Boolean = True
    Private m_AddDeleteVisible As Boolean = True

    'Properties:

    Public Property AddDeleteVisible() As Boolean
        Get
            Return m_AddDeleteVisible
        End Get
        Set(ByVal value As Boolean)
            m_AddDeleteVisible = value
            ' The field must be stored before this call, because Visibility_Einstellen reads all
            ' three flags. Each assignment repeats the layout, even when the value is unchanged.
            Visibility_Einstellen()
        End Set
    End Property

    Public Property ButtonsLeftRightVisible() As Boolean
        Get
            Return m_LeftRightVisible
        End Get
        Set(ByVal Value As Boolean)
            m_LeftRightVisible = Value
            Visibility_Einstellen()
        End Set
    End Property

    Public Property ButtonsUpDownVisible() As Boolean
        Get
            Return m_UpDownVisible
        End Get
        Set(ByVal Value As Boolean)
            m_UpDownVisible = Value
            Visibility_Einstellen()
        End Set
    End Property

    Public Property AddNewEnabled() As Boolean
        Get
            ' No field mirrors the enabled state, so this returns whatever was last assigned to
            ' the button, here or anywhere else.
            Return ButtonNew.Enabled
        End Get
        Set(ByVal value As Boolean)
            ButtonNew.Enabled = value
        End Set
    End Property

    Public Property DeleteEnabled() As Boolean
        Get
            Return ButtonDelete.Enabled
        End Get
        Set(ByVal value As Boolean)
            ButtonDelete.Enabled = value
        End Set
    End Property

    Public Property MoveUpEnabled() As Boolean
        Get
            Return ButtonMoveUp.Enabled
        End Get
        Set(ByVal value As Boolean)
            ButtonMoveUp.Enabled = value
        End Set
    End Property

    Public Property MoveLeftEnabled() As Boolean
        Get
            Return ButtonMoveLeft.Enabled
        End Get
        Set(ByVal value As Boolean)
            ButtonMoveLeft.Enabled = value
        End Set
    End Property

    Public Property MoveRightEnabled() As Boolean
        Get
            Return ButtonMoveRight.Enabled
        End Get
        Set(ByVal value As Boolean)
            ButtonMoveRight.Enabled = value
        End Set
    End Property

    Public Property MoveDownEnabled() As Boolean
        Get
            Return ButtonMoveDown.Enabled
        End Get
        Set(ByVal value As Boolean)
            ButtonMoveDown.Enabled = value
        End Set
    End Property

    Public Property EditEnabled() As Boolean
        Get
            Return ButtonEdit.Enabled
        End Get
        Set(ByVal value As Boolean)
            ButtonEdit.Enabled = value
        End Set
    End Property

    Public Property ButtonEditVisible() As Boolean
        Get
            ' Visibility_Einstellen never touches the Edit button, so this setting is independent
            ' of the three visibility flags.
            Return ButtonEdit.Visible
        End Get
        Set(ByVal value As Boolean)
            ButtonEdit.Visible = value
        End Set
    End Property

    'Member

    'sortiert die Buttons nach Sichtbarkeit
    Private Sub Visibility_Einstellen()
        'Left  / Right / Up / Down
        If m_LeftRightVisible AndAlso m_UpDownVisible Then
            'alle Buttons
            ButtonMoveLeft.Location = New Point(2, 2)
            ' The buttons form one row with slots 26 pixels apart, starting at x=2: left 2, right
            ' 28, down 54, up 80.
            ButtonMoveRight.Location = New Point(28, 2)
            ButtonMoveDown.Location = New Point(54, 2)
            ButtonMoveUp.Location = New Point(80, 2)

            ButtonMoveLeft.Visible = True
            ButtonMoveRight.Visible = True
            ButtonMoveDown.Visible = True
            ButtonMoveUp.Visible = True
        ElseIf m_LeftRightVisible Then
            'links und rechts
            ButtonMoveLeft.Location = New Point(2, 2)
            ' Only the left/right pair is placed. Down and Up are hidden, so their earlier
            ' locations don't matter.
            ButtonMoveRight.Location = New Point(28, 2)

            ButtonMoveLeft.Visible = True
            ButtonMoveRight.Visible = True
            ButtonMoveDown.Visible = False
            ButtonMoveUp.Visible = False
        ElseIf m_UpDownVisible Then
            'hoch und runter
            ButtonMoveDown.Location = New Point(2, 2)
            ' Down and Up move into the first two slots (2 and 28), so no gap is left where the
            ' hidden left/right pair would sit.
            ButtonMoveUp.Location = New Point(28, 2)

            ButtonMoveLeft.Visible = False
            ButtonMoveRight.Visible = False
            ButtonMoveDown.Visible = True
            ButtonMoveUp.Visible = True
        Else
            'keine
            ButtonMoveLeft.Visible = False
            ' This branch changes no locations, so each button keeps the position its last visible
            ' layout gave it.
            ButtonMoveRight.Visible = False
            ButtonMoveDown.Visible = False
            ButtonMoveUp.Visible = False
        End If

        ' The add/delete pair is only shown or hidden and never moved. Its designer positions stay
        ' fixed whatever layout the move buttons take.
        If m_AddDeleteVisible Then
            ButtonNew.Visible = True
            ButtonDelete.Visible = True
        Else
            ButtonNew.Visible = False
            ButtonDelete.Visible = False
        End If
    End Sub

    'RaiseEvents
    Private Sub ButtonNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNew.Click
        ' The events carry no arguments, so handlers must find the current selection or context on
        ' their own.
        RaiseEvent AddNew()
    End Sub

    Private Sub ButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDelete.Click
        RaiseEvent Delete()
    End Sub

    Private Sub ButtonMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMoveUp.Click
        RaiseEvent MoveUp()
    End Sub

    Private Sub ButtonMoveLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMoveLeft.Click
        RaiseEvent MoveLeft()
    End Sub

    Private Sub ButtonEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEdit.Click
        RaiseEvent Edit()
    End Sub

    Private Sub ButtonMoveRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMoveRight.Click
        RaiseEvent MoveRight()
    End Sub

    Private Sub ButtonMoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMoveDown.Click
        RaiseEvent MoveDown()
    End Sub

End Class
