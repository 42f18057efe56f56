''' <summary>
''' Combines a patient's list label with its detailed record and presents them as one
''' address-capable object: most properties forward to the record, while discharge date, room, bed
''' and flag live on the label. Setters that feed the label's short text (names, birth date,
''' admission and discharge dates) rebuild it through Create_Kuerzel, and only when the value really
''' changes. Events from the record are relayed as this object's IAdresse events, and the record's
''' sex is kept copied onto the label. The constructor must receive both parts, since it reads from
''' them at once.
''' </summary>
Public Class Patient
    Implements IAdresse
    Private m_Label As PatientLabel
    ''' <summary>
    ''' WithEvents is what lets the Handles clauses below receive the record's change events;
    ''' without it the relays and the sex sync stop working.
    ''' </summary>
    Private WithEvents m_XMLPart As PatientXMLPart

    Public Event Changed()
    ''' <summary>
    ''' Clones both parts independently and wraps them in a new Patient, whose constructor then
    ''' recomputes the short text and copies the sex onto the cloned label.
    ''' </summary>
    Public Function CreateClone() As Patient
        Dim XP As PatientXMLPart = m_XMLPart.CreateClone
        Dim PL As PatientLabel = m_Label.CreateClone
        Return New Patient(PL, XP)
    End Function
    ''' <summary>
    ''' Copies values into the existing label and record instead of replacing them, so holders of
    ''' references to these parts keep seeing current data; the short text is copied as stored, not
    ''' rebuilt.
    ''' </summary>
    Public Sub ReadValues(ByVal Original As Patient)
        m_Label.ReadValues(Original.Label)
        m_XMLPart.ReadValues(Original.XMLPart)
    End Sub
    Public ReadOnly Property Briefe() As Generic.List(Of String)
        Get
            Return m_XMLPart.Briefe
        End Get
    End Property
    Public Property Vorrangig() As Boolean
        Get
            Return m_XMLPart.Vorrangig
        End Get
        Set(ByVal value As Boolean)
            m_XMLPart.Vorrangig = value
        End Set
    End Property
    Public ReadOnly Property Medikamente() As MedikamentVerordnungsListe
        Get
            Return m_XMLPart.Medikamente
        End Get
    End Property
    Public ReadOnly Property Aerzte() As Generic.List(Of ArztLabel)
        Get
            Return m_XMLPart.Aerzte
        End Get
    End Property
    Public ReadOnly Property FreiTexte() As TextEintragsListe
        Get
            Return m_XMLPart.FreiTexte
        End Get
    End Property
    Public ReadOnly Property Diagnosen() As TextEintragsListe
        Get
            Return m_XMLPart.Diagnosen
        End Get
    End Property
    Public ReadOnly Property Aufgaben() As TextEintragsListe
        Get
            Return m_XMLPart.Aufgaben
        End Get
    End Property
    Public ReadOnly Property Befunde() As BefundTextEintragsListe
        Get
            Return m_XMLPart.Befunde
        End Get
    End Property
    Public ReadOnly Property Label() As PatientLabel
        Get
            Return m_Label
        End Get
    End Property
    Public ReadOnly Property XMLPart() As PatientXMLPart
        Get
            Return m_XMLPart
        End Get
    End Property

    Public Sub New(ByVal Label As PatientLabel, ByVal XMLPart As PatientXMLPart)
        MyBase.New()
        m_Label = Label
        m_XMLPart = XMLPart
        ' The sex is copied before the short text is built so the label's thumbnail matches the
        ' record from the start; the label raises Changed only if the sex differs.
        m_Label.Geschlecht = m_XMLPart.Geschlecht
        Create_Kuerzel()
    End Sub
    ''' <summary>
    ''' Builds the label's short text as surname, optional first name, age in full years, then days
    ''' since admission while not discharged. The text reflects the moment it is built and is
    ''' refreshed only by the constructor and the setters that call this method, so age and day
    ''' count can lag until one of them runs.
    ''' </summary>
    Private Sub Create_Kuerzel()
        If m_XMLPart.Nachname = "" Then
            m_Label.KurzText = "Neuer Patient"
        Else
            ' Dates up to this one, including an unset Date (1 Jan 0001), count as missing and add
            ' nothing to the text.
            Dim BaseDate As New Date(1860, 1, 1)
            Dim KurzText As String = m_XMLPart.Nachname
            If m_XMLPart.Vorname <> "" Then KurzText = KurzText & ", " & m_XMLPart.Vorname
            Dim Alter As Integer
            If m_XMLPart.Geburtsdatum > BaseDate Then
                ' Full years: someone born in June 1980 shows 40J. in May 2021 and 41J. from
                ' the birthday on.
                Alter = DateDiff(DateInterval.Year, m_XMLPart.Geburtsdatum, Date.Now)
                ' DateDiff counts year boundaries crossed, so it is one too high until this year's
                ' birthday has passed; adding the years back and comparing with now corrects that.
                If m_XMLPart.Geburtsdatum.AddYears(Alter) > Date.Now Then Alter -= 1
                KurzText = KurzText & " " & Alter.ToString & "J."
            End If
            ' The day count appears only while admitted and the label's discharge date is unset;
            ' admitted three days ago and not discharged, the text ends in " (3)".
            If m_XMLPart.Aufnahmedatum > BaseDate AndAlso m_Label.Entlassungsdatum < BaseDate Then
                Dim Tage As Integer = DateDiff(DateInterval.Day, m_XMLPart.Aufnahmedatum, Date.Now)
                KurzText = KurzText & " (" & Tage & ")"
            End If
            ' The label's setter trims and raises Changed only when the text actually differs.
            m_Label.KurzText = KurzText
        End If
    End Sub
    ''' <summary>
    ''' Changed is raised only through this method; none of the setters here raise it.
    ''' </summary>
    Public Sub RaiseChanged()
        RaiseEvent Changed()
    End Sub
    ''' <summary>
    ''' Relays the record's events as this object's IAdresse events, so listeners can subscribe to
    ''' the Patient alone.
    ''' </summary>
    Private Sub m_XMLPart_AdressAnsicht_Geaendert() Handles m_XMLPart.AdressAnsicht_Geaendert
        RaiseEvent AdressAnsicht_Geaendert()
    End Sub
    Private Sub m_XMLPart_AnredeVorschlaege_Geaendert() Handles m_XMLPart.AnredeVorschlaege_Geaendert
        RaiseEvent AnredeVorschlaege_Geaendert()
    End Sub
    Private Sub m_XMLPart_BriefAnrede_AutomatischGeaendert() Handles m_XMLPart.BriefAnrede_AutomatischGeaendert
        RaiseEvent BriefAnrede_AutomatischGeaendert()
    End Sub
    Private Sub m_XMLPart_BriefAnrede_Geaendert() Handles m_XMLPart.BriefAnrede_Geaendert
        RaiseEvent BriefAnrede_Geaendert()
    End Sub
    Private Sub m_XMLPart_Geschlecht_Geaendert() Handles m_XMLPart.Geschlecht_Geaendert
        ' Keeps the label's sex, which selects its thumbnail, in step with the record before
        ' re-raising the event.
        m_Label.Geschlecht = m_XMLPart.Geschlecht
        RaiseEvent Geschlecht_Geaendert()
    End Sub
    Private Sub m_XMLPart_Kuerzel_Geaendert() Handles m_XMLPart.Kuerzel_Geaendert
        RaiseEvent Kuerzel_Geaendert()
    End Sub

    Public Event Kuerzel_Geaendert() Implements IAdresse.Kuerzel_Geaendert
    Public Event AdressAnsicht_Geaendert() Implements IAdresse.AdressAnsicht_Geaendert
    Public Event AnredeVorschlaege_Geaendert() Implements IAdresse.AnredeVorschlaege_Geaendert
    Public Event Geschlecht_Geaendert() Implements IAdresse.Geschlecht_Geaendert
    Public Event BriefAnrede_Geaendert() Implements IAdresse.BriefAnrede_Geaendert
    Public Event BriefAnrede_AutomatischGeaendert() Implements IAdresse.BriefAnrede_AutomatischGeaendert

#Region "Wrapper-Properties"
    ''' <summary>
    ''' Only a real change rebuilds the short text, which avoids a redundant Changed from the label.
    ''' </summary>
    Public Property Aufnahmedatum() As Date
        Get
            Return m_XMLPart.Aufnahmedatum
        End Get
        Set(ByVal value As Date)
            If m_XMLPart.Aufnahmedatum <> value Then
                m_XMLPart.Aufnahmedatum = value
                Create_Kuerzel()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Not part of the short text, so no rebuild follows.
    ''' </summary>
    Public Property Vorgeseheneentlassung() As Date
        Get
            Return m_XMLPart.Vorgeseheneentlassung
        End Get
        Set(ByVal value As Date)
            m_XMLPart.Vorgeseheneentlassung = value
        End Set
    End Property
    Public Property Nachname() As String Implements IAdresse.Nachname
        Get
            Return m_XMLPart.Nachname
        End Get
        Set(ByVal value As String)
            ' Names are trimmed before comparing and storing, so " X " and "X" count as equal; the
            ' value must not be Nothing, since Trim is called on it.
            If m_XMLPart.Nachname <> value.Trim Then
                m_XMLPart.Nachname = value.Trim
                Create_Kuerzel()
            End If
        End Set
    End Property
    Public Property Vorname() As String Implements IAdresse.Vorname
        Get
            Return m_XMLPart.Vorname
        End Get
        Set(ByVal value As String)
            If m_XMLPart.Vorname <> value.Trim Then
                m_XMLPart.Vorname = value.Trim
                Create_Kuerzel()
            End If
        End Set
    End Property
    Public Property Ort() As String Implements IAdresse.Ort
        Get
            Return m_XMLPart.Ort
        End Get
        Set(ByVal value As String)
            m_XMLPart.Ort = value
        End Set
    End Property
    Public Property PLZ() As String Implements IAdresse.PLZ
        Get
            Return m_XMLPart.PLZ
        End Get
        Set(ByVal value As String)
            m_XMLPart.PLZ = value
        End Set
    End Property
    Public Property Strasse() As String Implements IAdresse.Strasse
        Get
            Return m_XMLPart.Strasse
        End Get
        Set(ByVal value As String)
            m_XMLPart.Strasse = value
        End Set
    End Property
    Public Property Firma() As String Implements IAdresse.Firma
        Get
            Return m_XMLPart.Firma
        End Get
        Set(ByVal value As String)
            m_XMLPart.Firma = value
        End Set
    End Property
    Public Property Firma1() As String Implements IAdresse.Firma1
        Get
            Return m_XMLPart.Firma1
        End Get
        Set(ByVal value As String)
            m_XMLPart.Firma1 = value
        End Set
    End Property
    Public Property Stellung() As String Implements IAdresse.Stellung
        Get
            Return m_XMLPart.Stellung
        End Get
        Set(ByVal value As String)
            m_XMLPart.Stellung = value
        End Set
    End Property
    Public Property Geburtsdatum() As Date Implements IAdresse.Geburtsdatum
        Get
            Return m_XMLPart.Geburtsdatum
        End Get
        Set(ByVal value As Date)
            If m_XMLPart.Geburtsdatum <> value Then
                m_XMLPart.Geburtsdatum = value
                Create_Kuerzel()
            End If
        End Set
    End Property
    Public Property FirmaVoran() As Boolean Implements IAdresse.FirmaVoran
        Get
            Return m_XMLPart.FirmaVoran
        End Get
        Set(ByVal value As Boolean)
            m_XMLPart.FirmaVoran = value
        End Set
    End Property
    Public Property Geschlecht() As Geschlechter Implements IAdresse.Geschlecht
        Get
            Return m_XMLPart.Geschlecht
        End Get
        Set(ByVal value As Geschlechter)
            m_XMLPart.Geschlecht = value
        End Set
    End Property
    Public Property Titel() As String Implements IAdresse.Titel
        Get
            Return m_XMLPart.Titel
        End Get
        Set(ByVal value As String)
            m_XMLPart.Titel = value
        End Set
    End Property
    Public Property Briefanrede() As String Implements IAdresse.Briefanrede
        Get
            Return m_XMLPart.Briefanrede
        End Get
        Set(ByVal value As String)
            m_XMLPart.Briefanrede = value
        End Set
    End Property
    Public ReadOnly Property FonFax() As FonFaxListe Implements IAdresse.FonFax
        Get
            Return m_XMLPart.FonFax
        End Get
    End Property
    ''' <summary>
    ''' The address view comes only from the record; assignments through the interface are
    ''' discarded.
    ''' </summary>
    Public Property AdressAnsicht() As String Implements IAdresse.AdressAnsicht
        Get
            Return m_XMLPart.AdressAnsicht
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Property Anredevorschlaege() As AnredeVorschlagsListe Implements IAdresse.Anredevorschlaege
        Get
            Return m_XMLPart.Anredevorschlaege
        End Get
        Set(ByVal value As AnredeVorschlagsListe)
        End Set
    End Property
    ''' <summary>
    ''' Returns the label's built short text; assigning has no effect because the text is derived in
    ''' Create_Kuerzel.
    ''' </summary>
    Public Property Kuerzel() As String Implements IAdresse.Kuerzel
        Get
            Return m_Label.KurzText
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    ''' <summary>
    ''' Stored on the label, not the record; any date on or after 1 Jan 1860 removes the day count
    ''' from the short text, and resetting it to an earlier date brings the count back.
    ''' </summary>
    Public Property Entlassungsdatum() As Date
        Get
            Return m_Label.Entlassungsdatum
        End Get
        Set(ByVal value As Date)
            If m_Label.Entlassungsdatum <> value Then
                m_Label.Entlassungsdatum = value
                Create_Kuerzel()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Room, bed and flag live only on the label and do not feed the short text.
    ''' </summary>
    Public Property Zimmernummer() As String
        Get
            Return m_Label.Zimmernummer
        End Get
        Set(ByVal value As String)
            m_Label.Zimmernummer = value
        End Set
    End Property
    Public Property Bettnummer() As Integer
        Get
            Return m_Label.Bettnummer
        End Get
        Set(ByVal value As Integer)
            m_Label.Bettnummer = value
        End Set
    End Property
    Public Property Erhalten() As Boolean
        Get
            Return m_Label.Erhalten
        End Get
        Set(ByVal value As Boolean)
            m_Label.Erhalten = value
        End Set
    End Property
#End Region

End Class
