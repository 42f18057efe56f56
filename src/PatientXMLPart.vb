' Holds a patient's record on top of the inherited address data: admission and planned discharge
' dates, a priority flag, clinical text lists, medications, linked letter files and assigned
' doctors. The XML constructor rebuilds this from a node written by Write_XML and
' WriteExtraAttributes, so the element and attribute names in these methods must stay in step.
' CreateClone and ReadValues copy address fields, phone/fax entries, dates, priority, letters and
' doctors between instances, and neither of them touches the clinical lists or medications.
' Doctors are persisted only by ID, so loading needs the full label list to turn IDs back into
' ArztLabel objects.
Imports System.Xml
Public Class PatientXMLPart
    Inherits Adresse

    ''' <summary>
    ''' Both dates stay at DateTime.MinValue until they are set or loaded, and that value is also
    ''' what gets written out when nothing was set.
    ''' </summary>
    Private m_Aufnahmedatum As DateTime = DateTime.MinValue
    Private m_Vorgeseheneentlassung As DateTime = DateTime.MinValue
    Private m_Vorrangig As Boolean = False
    ''' <summary>
    ''' Sub New() creates these five lists empty, while the XML constructor fills them from child
    ''' elements instead.
    ''' </summary>
    Private m_Diagnosen As TextEintragsListe
    Private m_Befunde As BefundTextEintragsListe
    Private m_Aufgaben As TextEintragsListe
    Private m_FreiTexte As TextEintragsListe
    Private m_Medikamente As MedikamentVerordnungsListe
    ''' <summary>
    ''' Doctors and letter paths start empty in every constructor; letter paths are relative to
    ''' DataProvider.BriefePath.
    ''' </summary>
    Private m_Aerzte As New List(Of ArztLabel)
    Private m_Briefe As New List(Of String)
    ''' <summary>
    ''' Builds a fresh instance through Sub New(), so its clinical lists and medications are new
    ''' empty lists rather than copies of this patient's.
    ''' </summary>
    Public Function CreateClone() As PatientXMLPart
        Dim Ziel As New PatientXMLPart
        Ziel.Nachname = Nachname
        Ziel.Vorname = Vorname
        Ziel.Ort = Ort
        Ziel.PLZ = PLZ
        Ziel.Strasse = Strasse
        Ziel.Firma = Firma
        Ziel.Firma1 = Firma1
        Ziel.Stellung = Stellung
        Ziel.Geburtsdatum = Geburtsdatum
        Ziel.FirmaVoran = FirmaVoran
        Ziel.Geschlecht = Geschlecht
        Ziel.Titel = Titel
        Ziel.Briefanrede = Briefanrede
        ' Non-empty phone/fax entries are copied in their original order, each inserted at the
        ' next position cnt. With entries [Tel, empty, Fax], the clone gets Tel at 0 and Fax at 1,
        ' and the empty entry is dropped.
        Dim cnt As Integer = 0
        For Each OriginalFonFax As FonFax In FonFax
            If Not OriginalFonFax.IsEmpty Then
                ' Each new entry is constructed with the target's collection, not this instance's.
                Dim FonFaxZiel As New FonFax(Ziel.FonFax)
                FonFaxZiel.Bezeichnung = OriginalFonFax.Bezeichnung
                FonFaxZiel.Nummer = OriginalFonFax.Nummer
                Ziel.FonFax.Insert(cnt, FonFaxZiel)
                cnt += 1
            End If
        Next
        Ziel.Kuerzel = Kuerzel
        Ziel.AdressAnsicht = AdressAnsicht
        Ziel.Aufnahmedatum = m_Aufnahmedatum
        Ziel.Vorgeseheneentlassung = m_Vorgeseheneentlassung
        Ziel.Vorrangig = m_Vorrangig
        For Each Brief As String In m_Briefe
            Ziel.Briefe.Add(Brief)
        Next
        For Each Arzt As ArztLabel In m_Aerzte
            Ziel.Aerzte.Add(Arzt)
        Next
        Return Ziel
    End Function
    ''' <summary>
    ''' Overwrites this instance in place with the original's address data, dates, priority, letters
    ''' and doctors, and leaves the clinical lists and medications as they are. Existing phone/fax
    ''' entries, letters and doctors are cleared first, so none of the old ones survive.
    ''' </summary>
    Public Sub ReadValues(ByVal Original As PatientXMLPart)
        Nachname = Original.Nachname
        Vorname = Original.Vorname
        Ort = Original.Ort
        PLZ = Original.PLZ
        Strasse = Original.Strasse
        Firma = Original.Firma
        Firma1 = Original.Firma1
        Stellung = Original.Stellung
        Geburtsdatum = Original.Geburtsdatum
        FirmaVoran = Original.FirmaVoran
        Geschlecht = Original.Geschlecht
        Titel = Original.Titel
        Briefanrede = Original.Briefanrede
        FonFax.Clear()
        Dim cnt As Integer = 0
        For Each OriginalFonFax As FonFax In Original.FonFax
            If Not OriginalFonFax.IsEmpty Then
                Dim FonFaxZiel As New FonFax(FonFax)
                FonFaxZiel.Bezeichnung = OriginalFonFax.Bezeichnung
                FonFaxZiel.Nummer = OriginalFonFax.Nummer
                FonFax.Insert(cnt, FonFaxZiel)
                cnt += 1
            End If
        Next
        FonFax.ValidateForNewItem()
        Kuerzel = Original.Kuerzel
        AdressAnsicht = Original.AdressAnsicht
        Aufnahmedatum = Original.Aufnahmedatum
        Vorgeseheneentlassung = Original.Vorgeseheneentlassung
        m_Vorrangig = Original.Vorrangig
        m_Briefe.Clear()
        For Each Brief As String In Original.Briefe
            m_Briefe.Add(Brief)
        Next
        m_Aerzte.Clear()
        For Each Arzt As ArztLabel In Original.Aerzte
            m_Aerzte.Add(Arzt)
        Next
    End Sub
    Public ReadOnly Property Briefe() As List(Of String)
        Get
            Return m_Briefe
        End Get
    End Property
    Public Property Vorrangig() As Boolean
        Get
            Return m_Vorrangig
        End Get
        Set(ByVal Value As Boolean)
            m_Vorrangig = Value
        End Set
    End Property
    Public ReadOnly Property Medikamente() As MedikamentVerordnungsListe
        Get
            Return m_Medikamente
        End Get
    End Property
    Public ReadOnly Property Diagnosen() As TextEintragsListe
        Get
            Return m_Diagnosen
        End Get
    End Property
    Public ReadOnly Property Befunde() As BefundTextEintragsListe
        Get
            Return m_Befunde
        End Get
    End Property
    Public ReadOnly Property Aufgaben() As TextEintragsListe
        Get
            Return m_Aufgaben
        End Get
    End Property
    Public ReadOnly Property FreiTexte() As TextEintragsListe
        Get
            Return m_FreiTexte
        End Get
    End Property
    Public ReadOnly Property Aerzte() As List(Of ArztLabel)
        Get
            Return m_Aerzte
        End Get
    End Property
    Public Property Aufnahmedatum() As DateTime
        Get
            Return m_Aufnahmedatum
        End Get
        Set(ByVal Value As DateTime)
            m_Aufnahmedatum = Value
        End Set
    End Property
    Public Property Vorgeseheneentlassung() As DateTime
        Get
            Return m_Vorgeseheneentlassung
        End Get
        Set(ByVal Value As DateTime)
            m_Vorgeseheneentlassung = Value
        End Set
    End Property
    Sub New()
        MyBase.New()
        m_Diagnosen = New TextEintragsListe()
        m_Befunde = New BefundTextEintragsListe()
        m_Aufgaben = New TextEintragsListe()
        m_FreiTexte = New TextEintragsListe
        m_Medikamente = New MedikamentVerordnungsListe()
    End Sub
    ''' <summary>
    ''' Requires the Aufnahmedatum and Vorgeseheneentlassung attributes, because a missing one
    ''' yields Nothing from the attribute indexer and the .Value access throws. The strings are
    ''' converted implicitly to DateTime using the current culture, the same culture
    ''' WriteExtraAttributes formats them with.
    ''' </summary>
    Sub New(ByVal Nd As XmlNode, ByVal Labels As List(Of ArztLabel))
        MyBase.New(Nd)
        m_Aufnahmedatum = Nd.Attributes("Aufnahmedatum").Value
        m_Vorgeseheneentlassung = Nd.Attributes("Vorgeseheneentlassung").Value
        ' Only the first child named FreiTexte is read, and if none exists the field stays Nothing
        ' because this constructor does not run Sub New(). The same holds for Diagnosen, Befunde
        ' and Aufgaben below.
        For Each n As Xml.XmlNode In Nd.ChildNodes
            If n.Name = "FreiTexte" Then
                m_FreiTexte = New TextEintragsListe(n)
                Exit For
            End If
        Next
        For Each n As Xml.XmlNode In Nd.ChildNodes
            If n.Name = "Diagnosen" Then
                m_Diagnosen = New TextEintragsListe(n)
                Exit For
            End If
        Next
        For Each n As Xml.XmlNode In Nd.ChildNodes
            If n.Name = "Befunde" Then
                m_Befunde = New BefundTextEintragsListe(n)
                Exit For
            End If
        Next
        For Each n As Xml.XmlNode In Nd.ChildNodes
            If n.Name = "Aufgaben" Then
                m_Aufgaben = New TextEintragsListe(n)
                Exit For
            End If
        Next
        ' Unlike the other lists, Medikamente always ends up non-Nothing, because a missing
        ' element falls back to an empty list.
        Dim MedikamenteGeladen As Boolean = False
        For Each n As Xml.XmlNode In Nd.ChildNodes
            If n.Name = "Medikamente" Then
                m_Medikamente = New MedikamentVerordnungsListe(n)
                MedikamenteGeladen = True
                Exit For
            End If
        Next
        If Not MedikamenteGeladen Then
            m_Medikamente = New MedikamentVerordnungsListe()
        End If
        ' Vorrangig is optional and stays False when the attribute is absent; its string, such as
        ' "True", is converted implicitly to Boolean.
        For Each Att As XmlAttribute In Nd.Attributes
            If Att.Name = "Vorrangig" Then
                m_Vorrangig = Att.Value
                Exit For
            End If
        Next
        ' Each Brief needs a Pfad attribute. Entries whose file no longer exists under
        ' DataProvider.BriefePath are dropped without notice, so the next save writes only the
        ' surviving paths.
        For Each n As Xml.XmlNode In Nd.ChildNodes
            If n.Name = "Briefe" Then
                For Each inr As Xml.XmlNode In n.ChildNodes
                    If inr.Name = "Brief" Then
                        Dim BriefPfad As String = inr.Attributes("Pfad").Value
                        If System.IO.File.Exists(DataProvider.BriefePath & "\" & BriefPfad) Then
                            m_Briefe.Add(BriefPfad)
                        End If
                    End If
                Next
                Exit For
            End If
        Next
        ' Each stored ID is resolved against Labels, and the first label with a matching ID is
        ' added. IDs with no matching label are skipped, so the patient loses doctors whose labels
        ' are gone.
        For Each n As Xml.XmlNode In Nd.ChildNodes
            If n.Name = "Aerzte" Then
                For Each inr As Xml.XmlNode In n.ChildNodes
                    If inr.Name = "Arzt" Then
                        Dim ID As String = inr.Attributes("ID").Value
                        For Each l As ArztLabel In Labels
                            If l.ID = ID Then
                                m_Aerzte.Add(l)
                                Exit For
                            End If
                        Next
                    End If
                Next
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Dates are written with the default DateTime.ToString format of the current culture, which
    ''' the XML constructor parses back the same way.
    ''' </summary>
    Public Overrides Sub WriteExtraAttributes(ByVal Writer As System.Xml.XmlTextWriter)
        Writer.WriteAttributeString("Aufnahmedatum", m_Aufnahmedatum.ToString)
        Writer.WriteAttributeString("Vorgeseheneentlassung", m_Vorgeseheneentlassung.ToString)
    End Sub
    Public Overrides Sub Write_XML(ByVal Writer As System.Xml.XmlTextWriter)
        ' Must come before MyBase.Write_XML and the child elements below, since XmlTextWriter
        ' accepts attributes only while the current start tag is still open.
        Writer.WriteAttributeString("Vorrangig", m_Vorrangig.ToString)
        MyBase.Write_XML(Writer)
        ' These child element names are the ones the XML constructor searches for.
        Writer.WriteStartElement("FreiTexte")
        m_FreiTexte.Write_XML(Writer)
        Writer.WriteEndElement()
        Writer.WriteStartElement("Diagnosen")
        m_Diagnosen.Write_XML(Writer)
        Writer.WriteEndElement()
        Writer.WriteStartElement("Befunde")
        m_Befunde.Write_XML(Writer)
        Writer.WriteEndElement()
        Writer.WriteStartElement("Aufgaben")
        m_Aufgaben.Write_XML(Writer)
        Writer.WriteEndElement()
        Writer.WriteStartElement("Medikamente")
        m_Medikamente.Write_XML(Writer)
        Writer.WriteEndElement()
        Writer.WriteStartElement("Briefe")
        ' Every letter path is written here; whether the file exists is checked only when loading.
        For Each Brief As String In m_Briefe
            Writer.WriteStartElement("Brief")
            Writer.WriteAttributeString("Pfad", Brief)
            Writer.WriteEndElement()
        Next
        Writer.WriteEndElement()
        Writer.WriteStartElement("Aerzte")
        ' Doctors with an empty KurzText are left out, so they are not restored on the next load.
        For Each a As ArztLabel In m_Aerzte
            If a.KurzText <> "" Then
                Writer.WriteStartElement("Arzt")
                Writer.WriteAttributeString("ID", a.ID)
                Writer.WriteEndElement()
            End If
        Next
        Writer.WriteEndElement()
    End Sub
End Class
