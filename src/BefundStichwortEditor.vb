''' <summary>
''' Edits a BefundStichwort through two text boxes and two check boxes. Assigning the
''' BefundStichwort property copies the object's values into the controls via ReadStichwort, and
''' each control's change handler writes its value straight back to that object. The
''' m_Initialisierung flag is set while ReadStichwort fills the controls, so the handlers ignore the
''' change events that filling triggers. Only an edit of the short name raises Wort_Geaendert.
''' </summary>
Public Class BefundStichwortEditor

    Public Event Wort_Geaendert()

    Private m_BefundStichwort As BefundStichwort = Nothing
    ''' <summary>
    ''' True only while ReadStichwort runs; the change handlers check it so that loaded values are
    ''' not written back into the object.
    ''' </summary>
    Private m_Initialisierung As Boolean = False

    Public WriteOnly Property BefundStichwort() As BefundStichwort
        Set(ByVal value As BefundStichwort)
            m_BefundStichwort = value
            ' Every assignment refreshes the controls; assigning Nothing blanks and disables the
            ' editor.
            ReadStichwort()
        End Set
    End Property

    ''' <summary>
    ''' No object is set yet, so the ReadStichwort call leaves the editor blank and disabled.
    ''' </summary>
    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        ReadStichwort()
    End Sub

    'Properties vom Stichwort in diesen Controll übertragen
    Private Sub ReadStichwort()
        m_Initialisierung = True
        If m_BefundStichwort Is Nothing Then
            'Fenster blanken
            TextBoxAusfuehrlich.Text = ""
            TextBoxKurzbezeichnung.Text = ""
            CheckBoxGHM.Checked = False
            CheckBoxIstPflichtUntersuchung.Checked = False
            ' Disabled so that no user edit reaches the handlers, which would otherwise
            ' dereference the Nothing object.
            Me.Enabled = False
        Else
            'Wort ist vorhanden und wird angezeigt
            TextBoxAusfuehrlich.Text = m_BefundStichwort.Wort
            TextBoxKurzbezeichnung.Text = m_BefundStichwort.KurzWort
            CheckBoxGHM.Checked = m_BefundStichwort.GHMAnzeige
            CheckBoxIstPflichtUntersuchung.Checked = m_BefundStichwort.IstPflichtUntersuchung
            Me.Enabled = True
        End If
        ' Cleared only after all controls are filled, so later change events count as user edits.
        m_Initialisierung = False
    End Sub

    'Ändert den Wert des Stichworts
    Private Sub TextBoxAusfuehrlich_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxAusfuehrlich.TextChanged
        If m_Initialisierung Then
        Else
            m_BefundStichwort.Wort = TextBoxAusfuehrlich.Text
        End If
    End Sub

    'Ändert den Wert des Stichworts
    Private Sub CheckBoxGHM_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxGHM.CheckedChanged
        If m_Initialisierung Then
        Else
            m_BefundStichwort.GHMAnzeige = CheckBoxGHM.Checked
        End If
    End Sub

    'Ändert den Wert des Stichworts
    Private Sub CheckBoxIstPflichtUntersuchung_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxIstPflichtUntersuchung.CheckedChanged
        If m_Initialisierung Then
        Else
            m_BefundStichwort.IstPflichtUntersuchung = CheckBoxIstPflichtUntersuchung.Checked
        End If
    End Sub

    'Ändert den Text des Stichworts
    Private Sub TextBoxKurzbezeichnung_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxKurzbezeichnung.TextChanged
        If m_Initialisierung Then
        Else
            m_BefundStichwort.KurzWort = TextBoxKurzbezeichnung.Text
            ' Listeners are notified only for the short name; the other fields change without an
            ' event.
            RaiseEvent Wort_Geaendert()
        End If
    End Sub


End Class
