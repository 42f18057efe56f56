''' <summary>
''' Asks for the password of an encrypted patient export; the caller reads TextBox1.Text.
''' </summary>
Public Class frm_PasswortAngabe
    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Me.AcceptButton = OkAbortPanel1.ButtonOK
        Me.CancelButton = OkAbortPanel1.ButtonAbbrechen
    End Sub
End Class
