''' <summary>
''' A doctor's full address record, taking its fields and XML handling from Adresse and adding no
''' attributes of its own. CreateClone and ReadValues copy it field by field. Phone and fax entries
''' are rebuilt as new items owned by the target list, with empty entries skipped. Kuerzel and
''' AdressAnsicht are assigned last in both methods.
''' </summary>
Public Class ArztXMLPart
    Inherits Visite.Adresse

#Region " New "
    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal Nd As Xml.XmlNode)
        MyBase.New(Nd)
    End Sub
#End Region

    Public Overrides Sub Write_XML(ByVal Writer As Xml.XmlTextWriter)
        MyBase.Write_XML(Writer)
    End Sub

    Public Function CreateClone() As Visite.ArztXMLPart
        Dim XMLPart As New ArztXMLPart
        XMLPart.Nachname = Me.Nachname
        XMLPart.Vorname = Me.Vorname
        XMLPart.Ort = Me.Ort
        XMLPart.PLZ = Me.PLZ
        XMLPart.Strasse = Me.Strasse
        XMLPart.Firma = Me.Firma
        XMLPart.Firma1 = Me.Firma1
        XMLPart.Stellung = Me.Stellung
        XMLPart.Geburtsdatum = Me.Geburtsdatum
        XMLPart.FirmaVoran = Me.FirmaVoran
        XMLPart.Geschlecht = Me.Geschlecht
        XMLPart.Titel = Me.Titel
        XMLPart.Briefanrede = Me.Briefanrede
        ' ZL is the next insertion index, so kept entries stay in their original order. For
        ' example, [A, empty, B] becomes A at 0 and B at 1.
        Dim ZL As Integer = 0
        Dim Original As FonFax
        For Each Original In Me.FonFax
            If Not Original.IsEmpty Then
                Dim NewItem As New FonFax(XMLPart.FonFax)
                NewItem.Bezeichnung = Original.Bezeichnung
                NewItem.Nummer = Original.Nummer
                XMLPart.FonFax.Insert(ZL, NewItem)
                ZL += 1
            End If
        Next
        XMLPart.Kuerzel = Me.Kuerzel
        XMLPart.AdressAnsicht = Me.AdressAnsicht
        Return XMLPart
    End Function

    ''' <summary>
    ''' Assigns through the setters of an existing record, so each change raises that record's
    ''' events, which an owning Arzt forwards.
    ''' </summary>
    Public Sub ReadValues(ByVal Original As Visite.ArztXMLPart)
        Me.Nachname = Original.Nachname
        Me.Vorname = Original.Vorname
        Me.Ort = Original.Ort
        Me.PLZ = Original.PLZ
        Me.Strasse = Original.Strasse
        Me.Firma = Original.Firma
        Me.Firma1 = Original.Firma1
        Me.Stellung = Original.Stellung
        Me.Geburtsdatum = Original.Geburtsdatum
        Me.FirmaVoran = Original.FirmaVoran
        Me.Geschlecht = Original.Geschlecht
        Me.Titel = Original.Titel
        Me.Briefanrede = Original.Briefanrede

        ' The target list is cleared first, so its entries are replaced rather than merged with
        ' the original's.
        Me.FonFax.Clear()
        Dim ZL As Integer = 0
        Dim OriginalFonFax As FonFax
        For Each OriginalFonFax In Original.FonFax
            If Not OriginalFonFax.IsEmpty Then
                Dim NewItem As New FonFax(Me.FonFax)
                NewItem.Bezeichnung = OriginalFonFax.Bezeichnung
                NewItem.Nummer = OriginalFonFax.Nummer
                Me.FonFax.Insert(ZL, NewItem)
                ZL += 1
            End If
        Next
        Me.FonFax.ValidateForNewItem()

        Me.Kuerzel = Original.Kuerzel
        Me.AdressAnsicht = Original.AdressAnsicht
    End Sub

    Public Overrides Sub WriteExtraAttributes(ByVal Writer As Xml.XmlTextWriter)

    End Sub
End Class
