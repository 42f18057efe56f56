Public Class frm_Unterschriften_Bearbeiten

    Private m_Unterschriften As UnterschriftsListe
    ''' <summary>
    ''' Returns the edited copy, not the list passed in; Nothing when the parameterless constructor
    ''' was used.
    ''' </summary>
    Public ReadOnly Property Unterschriften() As UnterschriftsListe
        Get
            Return m_Unterschriften
        End Get
    End Property

    ''' <summary>
    ''' Standardkonstruktor
    ''' </summary>
    Public Sub New()

        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Me.AcceptButton = OkAbortPanel1.ButtonOK
        Me.CancelButton = OkAbortPanel1.ButtonAbbrechen
    End Sub

    ''' <summary>
    ''' Read Unterschriften only after OK; on cancel the edited copy is simply dropped.
    ''' </summary>
    Public Sub New(ByVal Unterschriften As UnterschriftsListe)

        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Me.AcceptButton = OkAbortPanel1.ButtonOK
        Me.CancelButton = OkAbortPanel1.ButtonAbbrechen

        'Kopie der Originallisten anfertigen
        m_Unterschriften = New UnterschriftsListe(Unterschriften)

        'Datenquelle des Eintragsbearbeitungsfeldes festlegen
        EintragsEditor1.Source = m_Unterschriften
    End Sub

End Class
