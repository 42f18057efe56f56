''' <summary>
''' Editor row for one EKGBefund. The ECG settings are written straight into the finding, which
''' regenerates its text and reports it through its TextChanged event.
''' </summary>
Public Class EKGEditorItem
    Implements IEditorControlItem

    ''' <summary>
    ''' Heights of the row without and with the settings panel, in step with the designer.
    ''' </summary>
    Private Const HoeheZugeklappt As Integer = 38
    Private Const HoeheAufgeklappt As Integer = 62

    '''<summary>
    ''' Wenn gelöscht werden soll
    '''</summary>
    Public Event ShouldBeDeleted(ByVal Item As Visite.IEditorControlItem) Implements Visite.IEditorControlItem.ShouldBeDeleted

    '''<summary>
    ''' Wenn selektiert
    '''</summary>
    Public Event WasSelected(ByVal Item As Visite.IEditorControlItem) Implements Visite.IEditorControlItem.WasSelected

    Private WithEvents m_Source As EKGBefund
    Public ReadOnly Property Source As ChangeListItem Implements Visite.IEditorControlItem.Source
        Get
            Return m_Source
        End Get
    End Property
    ''' <summary>
    ''' True while the controls are filled from the source, so their change handlers don't write
    ''' the values back or mark the text as self-edited.
    ''' </summary>
    Private m_Initializing As Boolean = False
    Private m_Expanded As Boolean

    '''<summary>
    ''' Konstruktor. A new ECG comes expanded, so its settings can be set at once.
    '''</summary>
    Public Sub New(ByVal Befund As EKGBefund, ByVal Expanded As Boolean)
        Me.InitializeComponent()
        Me.m_Source = Befund
        Me.Read_Source()
        Me.SetExpanded(Expanded)
    End Sub

    Private Sub EditorItem_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter
        RaiseEvent WasSelected(Me)
    End Sub

    ''' <summary>
    ''' Deletion is only triggered by releasing Delete on the row's button, not in the text boxes.
    ''' </summary>
    Private Sub Button1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Button1.KeyUp
        If e.KeyCode = Keys.Delete Then
            RaiseEvent ShouldBeDeleted(Me)
        End If
    End Sub

#Region " Befuellen der Felder "
    Private Sub Read_Source()
        Me.m_Initializing = True
        Me.TextBoxDetails.Text = Me.m_Source.Text
        Me.LabelKategorie.Text = Me.m_Source.Kategorie
        Me.CheckBoxWichtig.Checked = Me.m_Source.Wichtig
        ' Dates before 1860 count as unset, as in BefundEditorItem.
        If Me.m_Source.Datum < New Date(1860, 1, 1) Then
            Me.TextBoxDatum.Text = ""
        Else
            Me.TextBoxDatum.Text = Me.m_Source.Datum.ToShortDateString
        End If
        ' The list entries follow the values of EKGLageTypen, 0 to 6.
        Me.ComboBoxLagetyp.SelectedIndex = CInt(Me.m_Source.LageTyp)
        Me.NumericUpDownFrequenz.Value = Me.m_Source.Frequenz
        Me.CheckBoxArrhythmie.Checked = Me.m_Source.AbsoluteArrhythmie
        Me.SetColors()
        Me.m_Initializing = False
        Me.ShowSelfEdited()
    End Sub

    Private Sub SetColors()
        If Me.m_Source.Wichtig Then
            Me.TextBoxDetails.ForeColor = Color.Red
        Else
            Me.TextBoxDetails.ForeColor = Color.Black
        End If
        Me.TextBoxDatum.Highlighted = Me.m_Source.Wichtig
    End Sub

    ''' <summary>
    ''' "eigener Text" shows whether the text was typed rather than generated.
    ''' </summary>
    Private Sub ShowSelfEdited()
        Me.m_Initializing = True
        Me.CheckBoxSelbstBearbeitet.Checked = Me.m_Source.SelfEdited
        Me.m_Initializing = False
    End Sub

    Private Sub SetExpanded(ByVal Expanded As Boolean)
        m_Expanded = Expanded
        Me.PanelEinstellungen.Visible = Expanded
        If Expanded Then
            Me.Height = HoeheAufgeklappt
            Me.ButtonAufklappen.Image = My.Resources.AufklappUp
        Else
            Me.Height = HoeheZugeklappt
            Me.ButtonAufklappen.Image = My.Resources.AufklappDown
        End If
    End Sub
#End Region

#Region " Events "
    Private Sub ButtonAufklappen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonAufklappen.Click
        Me.SetExpanded(Not m_Expanded)
    End Sub

    ''' <summary>
    ''' The generated text replaces the shown one without counting as a user edit.
    ''' </summary>
    Private Sub m_Source_TextChanged() Handles m_Source.TextChanged
        Me.m_Initializing = True
        Me.TextBoxDetails.Text = Me.m_Source.Text
        Me.m_Initializing = False
    End Sub

    Private Sub m_Source_SelfEdited_Changed() Handles m_Source.SelfEdited_Changed
        Me.ShowSelfEdited()
    End Sub

    Private Sub CheckBoxSelbstBearbeitet_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxSelbstBearbeitet.CheckedChanged
        If Me.m_Initializing Then Return

        Me.m_Source.SelfEdited = Me.CheckBoxSelbstBearbeitet.Checked
    End Sub

    Private Sub TextBoxDetails_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxDetails.TextChanged
        If Me.m_Initializing Then Return

        Me.m_Source.Text = Me.TextBoxDetails.Text
        Me.m_Source.SelfEdited = True
        Me.m_Source.ValidateText()
    End Sub

    Private Sub ComboBoxLagetyp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxLagetyp.SelectedIndexChanged
        If Me.m_Initializing Then Return

        Me.m_Source.LageTyp = CType(Me.ComboBoxLagetyp.SelectedIndex, EKGLageTypen)
    End Sub

    Private Sub NumericUpDownFrequenz_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDownFrequenz.ValueChanged
        If Me.m_Initializing Then Return

        Me.m_Source.Frequenz = CInt(Me.NumericUpDownFrequenz.Value)
    End Sub

    Private Sub CheckBoxArrhythmie_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxArrhythmie.CheckedChanged
        If Me.m_Initializing Then Return

        Me.m_Source.AbsoluteArrhythmie = Me.CheckBoxArrhythmie.Checked
    End Sub

    Private Sub CheckBoxWichtig_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxWichtig.CheckedChanged
        If Me.m_Initializing Then Return

        Me.m_Source.Wichtig = Me.CheckBoxWichtig.Checked
        Me.SetColors()
    End Sub

    ''' <summary>
    ''' Datum is updated on each change, while the parent is only notified on Validating.
    ''' </summary>
    Private Sub TextBoxDatum_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxDatum.TextChanged
        If Me.m_Initializing Then Return

        Me.m_Source.Datum = New ParsedDate(Me.TextBoxDatum.Text).Datum
    End Sub

    Private Sub TextBoxDatum_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxDatum.Validating
        Me.m_Source.ValidateDatum()
    End Sub
#End Region

End Class
