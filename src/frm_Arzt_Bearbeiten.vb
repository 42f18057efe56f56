Public Class frm_Arzt_Bearbeiten
    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Me.AcceptButton = OkAbortPanel1.ButtonOK
        ' Enter and Escape trigger the panel's OK and Cancel buttons.
        Me.CancelButton = OkAbortPanel1.ButtonAbbrechen


    End Sub
    Public Sub New(ByVal Arzt As Arzt)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Me.AcceptButton = OkAbortPanel1.ButtonOK
        Me.CancelButton = OkAbortPanel1.ButtonAbbrechen
        Me.Adress_Editor1.Adresse = Arzt
    End Sub
End Class
