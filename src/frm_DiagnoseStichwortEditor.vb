Public Class frm_DiagnoseStichwortEditor
    Private m_source As EinfachTextEintragsListe

    ''' <summary>
    ''' Nothing when the form was built with the parameterless constructor.
    ''' </summary>
    Public ReadOnly Property Source() As EinfachTextEintragsListe
        Get
            Return m_source
        End Get
    End Property

    Public Sub New()

        ' Dieser Aufruf ist für Windows Form-Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem Aufruf InitializeComponent() hinzu.
        AcceptButton = OkAbortPanel1.ButtonOK
        CancelButton = OkAbortPanel1.ButtonAbbrechen

    End Sub

    Public Sub New(ByVal OrigStichworte As DiagnoseStichwortListe)
        Dim stichwort As DiagnoseStichwort

        ' Dieser Aufruf ist für Windows Form-Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem Aufruf InitializeComponent() hinzu.
        AcceptButton = OkAbortPanel1.ButtonOK
        CancelButton = OkAbortPanel1.ButtonAbbrechen

        ' Edits work on a new list of copied texts, so OrigStichworte is left unchanged; SortIndex
        ' keeps the original order.
        m_source = New EinfachTextEintragsListe
        Dim SortIndex As Integer = 0
        For Each stichwort In OrigStichworte
            Dim ete As New EinfachTextEintrag(m_source)
            ete.Text = stichwort.Wort
            m_source.Insert( _
             SortIndex, _
             ete)
            SortIndex += 1
        Next

        EintragsEditor1.Source = m_source
    End Sub

End Class
