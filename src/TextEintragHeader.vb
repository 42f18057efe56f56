''' <summary>
''' Header control shown above the text entries, laid out by InitializeComponent.
''' </summary>
<System.ComponentModel.ToolboxItem(False)> _
Public Class TextEintragHeader
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
End Class
