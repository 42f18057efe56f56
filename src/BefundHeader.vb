''' <summary>
''' Column captions placed over the fields of BefundEditorItem.
''' </summary>
Public Class BefundHeader

<System.Diagnostics.DebuggerNonUserCode()> _
Public Sub New()

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.

End Sub

End Class
