' Shell: only what the build needs. Issue 7 (patient export and import) replaces it.
Public Class frm_PasswortAngabe
    Inherits Form
    Public TextBox1 As New TextBox
End Class
