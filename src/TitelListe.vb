' Keeps the list of selectable title texts. The parameterless constructor fills six defaults and
' raises Geaendert; the XML constructor loads only Titel child elements, with no defaults and no
' event. Write_XML wraps each entry in a Titel element for that constructor to read back.
Imports System.Xml

Public Class TitelListe
    Inherits Generic.List(Of Titel)

    Public Event Geaendert()

    Public Sub New()

        Me.Standard_Titel_Herstellen()

    End Sub

    Public Sub New(ByVal Nd As XmlNode)

        For Each Nd_Kind As XmlNode In Nd.ChildNodes
            If Nd_Kind.Name = "Titel" Then Me.Add(New Titel(Nd_Kind))
        Next

    End Sub

    Public Sub Write_XML(ByVal Writer As XmlTextWriter)

        For Each Titel As Titel In Me
            Writer.WriteStartElement("Titel")
            Titel.Write_XML(Writer)
            Writer.WriteEndElement()
        Next

    End Sub

    Public Sub Standard_Titel_Herstellen()

        ' Clearing first makes a repeat call replace the entries rather than append to them.
        Clear()

        Add(New Titel("Dr. med."))
        Add(New Titel("Dipl.-med."))
        Add(New Titel("Doz. Dr. med. habil."))
        Add(New Titel("Professor"))
        Add(New Titel("Professor Dr. med."))
        Add(New Titel("Dipl.-Ing."))

        RaiseEvent Geaendert()

    End Sub

    Public Sub RaiseGeaendert()

        RaiseEvent Geaendert()

    End Sub

End Class
