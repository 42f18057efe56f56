''' <summary>
''' Label X positions line up with the MedikamentEditorItem columns; move both together.
''' </summary>
Public Class MedikamentHeader

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

End Class
