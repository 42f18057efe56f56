''' <summary>
''' Lab finding. It is edited in the plain findings row and differs from a BefundTextEintrag only
''' in its category and the type it is saved with.
''' </summary>
Public Class LaborBefund
    Inherits BefundTextEintrag

    Public Sub New(ByVal Parent As BefundTextEintragsListe)
        MyBase.New(Parent)
        ' The category alone keeps a new lab finding from counting as empty, so it is saved.
        m_Kategorie = "Labor"
    End Sub

    Public Sub New(ByVal Parent As BefundTextEintragsListe, ByVal Nd As System.Xml.XmlNode)
        MyBase.New(Parent, Nd)
    End Sub

    Public Overrides Sub Write_TypeXML(ByVal Writer As System.Xml.XmlTextWriter)
        ' Must match the "Labor1" check in the list loader, or saved lab findings reload as plain
        ' text entries.
        Writer.WriteAttributeString("Typ", "Labor1")
    End Sub
End Class
