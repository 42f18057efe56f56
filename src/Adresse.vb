' Holds one postal contact and keeps three derived values in step with it: a search key (Kuerzel),
' a multi-line address block (AdressAnsicht) and a list of salutation suggestions from the shared
' DataProvider.Anreden, whose best entry becomes the letter salutation. Each input setter trims
' and compares before storing, and only on a real change reruns the builders that depend on that
' field. Both constructors assign fields directly, so no setter logic or change events run while
' loading. They create the suggestion list before anything can reach the Anredevorschlaege setter.
' Subclasses add their own XML attributes through WriteExtraAttributes.
Imports System.Xml

Public MustInherit Class Adresse

    Public Event Kuerzel_Geaendert()
    Public Event AdressAnsicht_Geaendert()
    Public Event AnredeVorschlaege_Geaendert()
    Public Event Geschlecht_Geaendert()
    Public Event BriefAnrede_Geaendert()
    Public Event BriefAnrede_AutomatischGeaendert()

    Private m_Nachname As String = ""
    Private m_Vorname As String = ""
    Private m_Ort As String = ""
    Private m_Plz As String = ""
    Private m_Strasse As String = ""
    Private m_Firma As String = ""
    Private m_Firma1 As String = ""
    Private m_Stellung As String = ""
    Private m_Geburtsdatum As Date = Nothing
    Private m_Firmavoran As Boolean = True

    Private m_Geschlecht As Geschlechter = Geschlechter.maennlich
    Private m_Titel As String = ""

    Private m_Briefanrede As String = ""

    Private m_FonFax As FonFaxListe
    Private m_Kuerzel As String = ""
    Private m_AdressAnsicht As String = ""


    Private m_Anredevorschlaege As AnredeVorschlagsListe
    ''' <summary>
    ''' Initialised from the shared salutation list, so this address receives that list's Geaendert
    ''' event and rebuilds its suggestions (see Anreden_Geaendert).
    ''' </summary>
    Private WithEvents Anreden As AnredeListe = DataProvider.Anreden

    Public Property Kuerzel() As String
        Get
            Return m_Kuerzel
        End Get
        Set(ByVal Value As String)
            ' Compares against the trimmed value, so input differing only in surrounding spaces
            ' neither stores nor raises the event. Create_Kuerzel writes here too, so a manual
            ' Kuerzel lasts only until the next change to a name, company, position or Ort.
            If m_Kuerzel <> Value.Trim Then
                m_Kuerzel = Value.Trim
                RaiseEvent Kuerzel_Geaendert()
            End If
        End Set
    End Property
    Public Property AdressAnsicht() As String
        Get
            Return m_AdressAnsicht
        End Get
        Set(ByVal Value As String)
            If m_AdressAnsicht <> Value.Trim Then
                m_AdressAnsicht = Value.Trim
                RaiseEvent AdressAnsicht_Geaendert()
            End If
        End Set
    End Property
    Public Property Anredevorschlaege() As AnredeVorschlagsListe
        Get
            Return m_Anredevorschlaege
        End Get
        Set(ByVal Value As AnredeVorschlagsListe)
            ' m_Anredevorschlaege must already be set, which is why both constructors create it
            ' first. On a change the best suggestion overwrites Briefanrede, including any text
            ' typed by the user; BriefAnrede_Geaendert fires only if that text differs, while
            ' BriefAnrede_AutomatischGeaendert fires every time.
            If m_Anredevorschlaege.IstGleich(Value) = False Then
                m_Anredevorschlaege = Value
                RaiseEvent AnredeVorschlaege_Geaendert()
                Briefanrede = m_Anredevorschlaege.OptimalAnrede
                RaiseEvent BriefAnrede_AutomatischGeaendert()
            End If
        End Set
    End Property

    Public Property Nachname() As String
        Get
            Return m_Nachname
        End Get
        Set(ByVal Value As String)
            If m_Nachname <> Value.Trim Then
                m_Nachname = Value.Trim
                ' Nachname, Vorname, Firma, Firma1 and Stellung feed all three derived values; Ort
                ' skips the suggestions, and PLZ and Strasse touch only the address block.
                Create_Kuerzel()
                Create_AdressAnsicht()
                Create_AnredeVorschlaege()
            End If
        End Set
    End Property
    Public Property Vorname() As String
        Get
            Return m_Vorname
        End Get
        Set(ByVal Value As String)
            If m_Vorname <> Value.Trim Then
                m_Vorname = Value.Trim
                Create_Kuerzel()
                Create_AdressAnsicht()
                Create_AnredeVorschlaege()
            End If
        End Set
    End Property
    Public Property Ort() As String
        Get
            Return m_Ort
        End Get
        Set(ByVal Value As String)
            If m_Ort <> Value.Trim Then
                m_Ort = Value.Trim
                Create_Kuerzel()
                Create_AdressAnsicht()
            End If
        End Set
    End Property
    Public Property PLZ() As String
        Get
            Return m_Plz.Trim
        End Get
        Set(ByVal Value As String)
            If m_Plz <> Value.Trim Then
                m_Plz = Value.Trim
                Create_AdressAnsicht()
            End If
        End Set
    End Property
    Public Property Strasse() As String
        Get
            Return m_Strasse
        End Get
        Set(ByVal Value As String)
            If m_Strasse <> Value.Trim Then
                m_Strasse = Value.Trim
                Create_AdressAnsicht()
            End If
        End Set
    End Property
    Public Property Firma() As String
        Get
            Return m_Firma
        End Get
        Set(ByVal Value As String)
            If m_Firma <> Value.Trim Then
                m_Firma = Value.Trim
                Create_Kuerzel()
                Create_AdressAnsicht()
                Create_AnredeVorschlaege()
            End If
        End Set
    End Property
    Public Property Firma1() As String
        Get
            Return m_Firma1
        End Get
        Set(ByVal Value As String)
            If m_Firma1 <> Value.Trim Then
                m_Firma1 = Value.Trim
                Create_Kuerzel()
                Create_AdressAnsicht()
                Create_AnredeVorschlaege()
            End If
        End Set
    End Property
    Public Property Stellung() As String
        Get
            Return m_Stellung
        End Get
        Set(ByVal Value As String)
            If m_Stellung <> Value.Trim Then
                m_Stellung = Value.Trim
                Create_Kuerzel()
                Create_AdressAnsicht()
                Create_AnredeVorschlaege()
            End If
        End Set
    End Property
    Public Property Geburtsdatum() As Date
        Get
            Return m_Geburtsdatum
        End Get
        Set(ByVal Value As Date)
            ' Stored without a change check, event or rebuild; none of the derived values use it.
            m_Geburtsdatum = Value
        End Set
    End Property
    Public Property FirmaVoran() As Boolean
        Get
            Return m_Firmavoran
        End Get
        Set(ByVal Value As Boolean)
            If m_Firmavoran <> Value Then
                m_Firmavoran = Value
                Create_AdressAnsicht()
            End If
        End Set
    End Property
    Public Property Geschlecht() As Geschlechter
        Get
            Return m_Geschlecht
        End Get
        Set(ByVal Value As Geschlechter)
            ' The event fires before the address block and suggestions are rebuilt, so its
            ' handlers still see the previous AdressAnsicht.
            If m_Geschlecht <> Value Then
                m_Geschlecht = Value
                RaiseEvent Geschlecht_Geaendert()
                Create_AdressAnsicht()
                Create_AnredeVorschlaege()
            End If
        End Set
    End Property
    Public Property Titel() As String
        Get
            Return m_Titel
        End Get
        Set(ByVal Value As String)
            ' Unlike the text fields above, the title is stored and compared untrimmed.
            If m_Titel <> Value Then
                m_Titel = Value
                Create_AdressAnsicht()
                Create_AnredeVorschlaege()
            End If
        End Set
    End Property


    Public Property Briefanrede() As String
        Get
            Return m_Briefanrede
        End Get
        Set(ByVal Value As String)
            If m_Briefanrede <> Value Then
                m_Briefanrede = Value
                RaiseEvent BriefAnrede_Geaendert()
            End If
        End Set
    End Property
    Public ReadOnly Property FonFax() As FonFaxListe
        Get
            Return m_FonFax
        End Get
    End Property

    Public Sub New()
        m_FonFax = New FonFaxListe
        ' Created before Create_AdressAnsicht and before any setter can run, because the
        ' Anredevorschlaege setter calls IstGleich on the current list. Kuerzel stays empty until
        ' a field that feeds it is set.
        m_Anredevorschlaege = DataProvider.Anreden.CreateAnreden(Me)
        Create_AdressAnsicht()
    End Sub


    Public Sub New(ByVal Nd As XmlNode)
        ' Every attribute read here must exist on the node, as Write_XML writes them. Fields are
        ' assigned directly, so the stored Kuerzel and Briefanrede are kept rather than
        ' regenerated and no change events fire.
        m_Nachname = Nd.Attributes("Nachname").Value
        m_Vorname = Nd.Attributes("Vorname").Value
        m_Ort = Nd.Attributes("Ort").Value
        m_Plz = Nd.Attributes("Plz").Value
        m_Strasse = Nd.Attributes("Strasse").Value
        m_Firma = Nd.Attributes("Firma").Value
        m_Firma1 = Nd.Attributes("Firma1").Value
        m_Stellung = Nd.Attributes("Stellung").Value
        ' CDate here and Date.ToString in Write_XML both use the current culture, so the value
        ' reads back only under a culture that parses the format it was written in.
        m_Geburtsdatum = CDate(Nd.Attributes("Geburtsdatum").Value)
        m_Firmavoran = CBool(Nd.Attributes("Firmavoran").Value)

        m_Geschlecht = CInt(Nd.Attributes("Geschlecht").Value)
        m_Titel = Nd.Attributes("Titel").Value

        m_Briefanrede = Nd.Attributes("Briefanrede").Value
        m_Kuerzel = Nd.Attributes("Kuerzel").Value

        ' Only the first FonFax child is read; any later one is ignored.
        For Each Nd_Kind As XmlNode In Nd.ChildNodes
            If Nd_Kind.Name = "FonFax" Then
                m_FonFax = New FonFaxListe(Nd_Kind)
                Exit For
            End If
        Next Nd_Kind
        ' The suggestions are rebuilt from the loaded fields, but since they are assigned without
        ' the setter, the saved Briefanrede survives loading.
        m_Anredevorschlaege = DataProvider.Anreden.CreateAnreden(Me)
        Create_AdressAnsicht()
    End Sub
    ''' <summary>
    ''' Attributes go onto the element the caller has already opened. All of them, including the
    ''' subclass's, must be written before WriteStartElement, because an XmlWriter accepts no
    ''' attributes once a child element has started.
    ''' </summary>
    Public Overridable Sub Write_XML(ByVal Writer As XmlTextWriter)
        Writer.WriteAttributeString("Nachname", m_Nachname)
        Writer.WriteAttributeString("Vorname", m_Vorname)
        Writer.WriteAttributeString("Ort", m_Ort)
        Writer.WriteAttributeString("Plz", m_Plz)
        Writer.WriteAttributeString("Strasse", m_Strasse)
        Writer.WriteAttributeString("Firma", m_Firma)
        Writer.WriteAttributeString("Firma1", m_Firma1)
        Writer.WriteAttributeString("Stellung", m_Stellung)
        Writer.WriteAttributeString("Geburtsdatum", m_Geburtsdatum.ToString)
        Writer.WriteAttributeString("Firmavoran", m_Firmavoran.ToString)
        Writer.WriteAttributeString("Geschlecht", CInt(m_Geschlecht).ToString)
        Writer.WriteAttributeString("Titel", m_Titel)
        Writer.WriteAttributeString("Briefanrede", m_Briefanrede)
        Writer.WriteAttributeString("Kuerzel", m_Kuerzel)

        WriteExtraAttributes(Writer)

        Writer.WriteStartElement("FonFax")
        m_FonFax.Write_XML(Writer)
        Writer.WriteEndElement()
    End Sub
    Public MustOverride Sub WriteExtraAttributes(ByVal Writer As XmlTextWriter)


    ''' <summary>
    ''' Example: Nachname "Muster", Vorname "Anna", Ort "Bonn" gives "Muster Anna Bonn". Without a
    ''' Nachname the company fields are joined instead, so Firma "Werkstatt Bonn" with Ort "Bonn"
    ''' stays "Werkstatt Bonn" because Bonn is already one of its words. Firma1 and Stellung count
    ''' only when Nachname is empty.
    ''' </summary>
    Public Sub Create_Kuerzel()
        Dim k As String = ""
        Dim Suchname As String = ""
        If m_Nachname <> "" Then
            Suchname = m_Nachname
            If m_Vorname <> "" Then
                Suchname &= " " & m_Vorname
            End If
            If m_Firma <> "" Then
                Suchname &= " " & m_Firma
            End If
        Else
            If m_Firma <> "" Then
                Suchname &= " " & m_Firma
            End If
            If m_Firma1 <> "" Then
                Suchname &= " " & m_Firma1
            End If
            If m_Stellung <> "" Then
                Suchname &= " " & m_Stellung
            End If
        End If

        ' Removes the leading space left when Suchname starts with a company field.
        Suchname = Suchname.Trim()

        If m_Ort <> "" Then
            If Suchname <> "" Then
                ' Splits on single spaces, so an Ort that itself contains a space never matches
                ' one word and is always appended.
                Dim Woerter() As String = Suchname.Split(" "c)
                Dim OrtEnthalten As Boolean = False
                For Each Wort As String In Woerter
                    If Wort = m_Ort Then
                        OrtEnthalten = True
                        Exit For
                    End If
                Next Wort
                If OrtEnthalten = True Then
                    k = Suchname
                Else
                    k = Suchname & " " & m_Ort
                End If
            Else
                k = m_Ort
            End If
        Else
            k = Suchname
        End If
        Kuerzel = k.Trim()
    End Sub
    ''' <summary>
    ''' Lines are, in order: Firma, Firma1, Stellung, the person line (after the company lines when
    ''' FirmaVoran is True, otherwise first), Strasse, a blank line, then PLZ and Ort. Example:
    ''' male, Titel "Dr.", Vorname "Hans-Peter", Nachname "Muster" gives "Herrn Dr. H.-P. Muster".
    ''' Any Geschlecht other than maennlich and unpersoenlich gets "Frau ".
    ''' </summary>
    Private Sub Create_AdressAnsicht()

        Dim Ansicht As String = ""
        Dim Zeilen As New ArrayList

        If m_Firma <> "" Then Zeilen.Add(m_Firma)

        If m_Firma1 <> "" Then Zeilen.Add(m_Firma1)

        If m_Stellung <> "" Then Zeilen.Add(m_Stellung)

        If m_Geschlecht <> Geschlechter.unpersoenlich Then
            Dim PersonZeile As String
            If m_Geschlecht = Geschlechter.maennlich Then
                PersonZeile = "Herrn "
            Else
                PersonZeile = "Frau "
            End If

            If m_Titel <> "" Then
                PersonZeile &= m_Titel & " "
            End If

            If m_Vorname <> "" Then
                PersonZeile &= Vorname_auswerten() & " "
            End If

            If m_Nachname <> "" Then
                PersonZeile &= m_Nachname
            End If

            If m_Firmavoran = True Then
                Zeilen.Add(PersonZeile)
            Else
                Zeilen.Insert(0, PersonZeile)
            End If
        End If

        If m_Strasse <> "" Then
            Zeilen.Add(m_Strasse)
        End If

        ' Separates the street from the town line. It also means Ansicht is never empty below.
        Zeilen.Add("")

        Dim OrtZeile As String = String.Empty
        If m_Plz <> "" Then
            ' A PLZ without an Ort leaves a trailing space on this line.
            OrtZeile = m_Plz & " "
        End If
        If m_Ort <> "" Then
            OrtZeile &= m_Ort
        End If
        If OrtZeile <> "" Then
            Zeilen.Add(OrtZeile)
        End If

        For i1 As Integer = 0 To Zeilen.Count - 1
            Ansicht &= Zeilen.Item(i1) & vbCrLf
        Next i1

        ' Removes one character, the line feed of the last vbCrLf; the carriage return before it
        ' remains.
        If Ansicht <> "" Then
            Ansicht = Ansicht.Substring(0, Ansicht.Length - 1)
        End If

        ' Going through the setter raises AdressAnsicht_Geaendert only when the text actually
        ' changed.
        AdressAnsicht = Ansicht
    End Sub
    Private Sub Create_AnredeVorschlaege()
        ' CreateAnreden receives this address; assigning through the property may replace
        ' Briefanrede (see the Anredevorschlaege setter).
        Anredevorschlaege = DataProvider.Anreden.CreateAnreden(Me)
    End Sub
    ''' <summary>
    ''' Reduces the first name to initials: the first letter of each word, upper-cased and followed
    ''' by a dot, with hyphens kept. "hans-peter" gives "H.-P." and "Anna Maria" gives "A.M.", since
    ''' any other character, such as a space or digit, starts a new word without being copied.
    ''' </summary>
    Private Function Vorname_auswerten() As String
        Dim Initialen As String = ""
        Dim Code As Integer
        Dim WortAnfang As Boolean = True
        If m_Vorname <> "" Then
            For i1 As Integer = 0 To m_Vorname.Length - 1
                Code = Asc(m_Vorname.Substring(i1, 1))
                ' Letters here are ASCII A to Z and a to z plus the six listed codes, as Asc
                ' reports them.
                If Code >= 65 AndAlso Code <= 90 OrElse (Code >= 97 AndAlso Code <= 122 OrElse _
                    Code = 196 OrElse Code = 228 OrElse Code = 214 OrElse Code = 246 OrElse _
                    Code = 220 OrElse Code = 252) Then
                    If WortAnfang = True Then
                        Initialen &= m_Vorname.Substring(i1, 1).ToUpper & "."
                        WortAnfang = False
                    End If
                ElseIf Code = Asc("-") Then
                    Initialen &= "-"
                    WortAnfang = True
                Else
                    WortAnfang = True
                End If
            Next i1
        End If
        Return Initialen
    End Function

    ''' <summary>
    ''' Raised by the shared list for every address built against it, so one change there rebuilds
    ''' the suggestions, and possibly the Briefanrede, of each such address.
    ''' </summary>
    Private Sub Anreden_Geaendert() Handles Anreden.Geaendert
        Create_AnredeVorschlaege()
    End Sub


End Class
