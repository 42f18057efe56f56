' Shell: only what the build needs, empty bodies. Issue 6 (ECG and lab findings) replaces it.
Public Class LaborBefund
    Inherits BefundTextEintrag
    Public Sub New(ByVal Parent As BefundTextEintragsListe)
        MyBase.New(Parent)
    End Sub
    Public Sub New(ByVal Parent As BefundTextEintragsListe, ByVal Nd As System.Xml.XmlNode)
        MyBase.New(Parent, Nd)
    End Sub
End Class
