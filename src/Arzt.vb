''' <summary>
''' Pairs a doctor's list entry (ArztLabel: short text and gender) with the doctor's full address
''' record (ArztXMLPart) and offers that record through the IAdresse interface by passing each
''' address property straight through. The constructor copies gender and Kuerzel from the record
''' into the label. After that, the record's change handlers keep the label in step and re-raise
''' each record event as this object's own IAdresse event. CreateClone and ReadValues support
''' editing a copy: both parts are cloned, the copy is edited, and the result is copied back only on
''' confirmation.
''' </summary>
Public Class Arzt
    Implements Visite.IAdresse
#Region " Private Member "
    ''' <summary>
    ''' Kept by reference: ArztProvider passes in the very instance held in its list, so syncing it
    ''' here updates the entry that lists show.
    ''' </summary>
    Private m_Label As ArztLabel
    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below receive the record's change events for as
    ''' long as this record is held.
    ''' </summary>
    Private WithEvents m_XMLPart As ArztXMLPart
#End Region

#Region " Properties "
    Public ReadOnly Property Label() As ArztLabel
        Get
            Return Me.m_Label
        End Get
    End Property

    Public ReadOnly Property XMLPart() As ArztXMLPart
        Get
            Return Me.m_XMLPart
        End Get
    End Property

#End Region

#Region " New "
    ''' <summary>
    ''' The record is taken as the source of truth. The label setters only act on a real difference,
    ''' and when they do they mark the label's provider as changed and raise Changed.
    ''' </summary>
    Public Sub New(ByVal Label As ArztLabel, ByVal XMLPart As ArztXMLPart)
        Me.m_Label = Label
        Me.m_XMLPart = XMLPart
        ' If Aerzte.xml stored a gender or short text that differs from the doctor's own file, the
        ' label is overwritten here and its provider is flagged, so the next Speichern rewrites
        ' Aerzte.xml.
        Me.m_Label.Geschlecht = Me.m_XMLPart.Geschlecht
        Me.m_Label.KurzText = Me.m_XMLPart.Kuerzel
    End Sub
#End Region

#Region " Creater / Destructor "
    ''' <summary>
    ''' Both parts are copied, and the label copy belongs to a separate provider, so editing the
    ''' clone in a dialog neither touches this doctor nor flags this provider's list. Changes come
    ''' back only through ReadValues.
    ''' </summary>
    Public Function CreateClone() As Visite.Arzt
        Dim XMLPart As ArztXMLPart
        Dim Label As ArztLabel

        XMLPart = Me.m_XMLPart.CreateClone
        Label = Me.m_Label.CreateClone

        Return New Arzt(Label, XMLPart)
    End Function

    ''' <summary>
    ''' Copies the label first and then the record. The record setters raise their change events,
    ''' whose handlers below re-copy gender and Kuerzel into the label, so the label ends up
    ''' matching the record.
    ''' </summary>
    Public Sub ReadValues(ByVal Original As Arzt)
        Me.m_Label.ReadValues(Original.Label)
        Me.m_XMLPart.ReadValues(Original.XMLPart)
    End Sub
#End Region

    ''' <summary>
    ''' A blank or whitespace-only value is ignored, so this property never empties the label. A
    ''' Nothing value throws on Trim. The value goes into the record's Kuerzel, whose change
    ''' handler below copies it to the label, so it is saved with the record.
    ''' </summary>
    Public Property LabelText() As String
        Get
            Return Me.m_Label.KurzText
        End Get

        Set(ByVal Value As String)
            If Value.Trim <> "" Then
                If Value.Trim <> Me.m_Label.KurzText Then
                    Me.m_XMLPart.Kuerzel = Value.Trim
                End If
            End If
        End Set
    End Property

#Region " ArztXMLPart Events "

    ''' <summary>
    ''' Each handler in this region forwards a record event under the same name, so IAdresse
    ''' listeners on a doctor never subscribe to the record itself.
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

    ''' <summary>
    ''' The label is updated before the event is raised, so handlers that read the label already see
    ''' the new gender.
    ''' </summary>
    Private Sub m_XMLPart_Geschlecht_Geaendert() Handles m_XMLPart.Geschlecht_Geaendert
        Me.m_Label.Geschlecht = Me.m_XMLPart.Geschlecht
        RaiseEvent Geschlecht_Geaendert()
    End Sub

    ''' <summary>
    ''' This is the path by which LabelText and ReadValues reach the label: the record's Kuerzel
    ''' changes, and this handler copies it across before notifying listeners.
    ''' </summary>
    Private Sub m_XMLPart_Kuerzel_Geaendert() Handles m_XMLPart.Kuerzel_Geaendert
        Me.m_Label.KurzText = Me.m_XMLPart.Kuerzel
        RaiseEvent Kuerzel_Geaendert()
    End Sub

#End Region

#Region " IAdresse "
    Public Event Kuerzel_Geaendert() Implements IAdresse.Kuerzel_Geaendert
    Public Event AdressAnsicht_Geaendert() Implements IAdresse.AdressAnsicht_Geaendert
    Public Event AnredeVorschlaege_Geaendert() Implements IAdresse.AnredeVorschlaege_Geaendert
    Public Event Geschlecht_Geaendert() Implements IAdresse.Geschlecht_Geaendert
    Public Event BriefAnrede_Geaendert() Implements IAdresse.BriefAnrede_Geaendert
    Public Event BriefAnrede_AutomatischGeaendert() Implements IAdresse.BriefAnrede_AutomatischGeaendert

    ''' <summary>
    ''' The address properties from here on read and write the record directly. Any change events
    ''' come from the record and reach listeners through the handlers above.
    ''' </summary>
    Public Property Nachname() As String Implements IAdresse.Nachname
        Get
            Return Me.m_XMLPart.Nachname
        End Get
        Set(ByVal Value As String)
            Me.m_XMLPart.Nachname = Value
        End Set
    End Property

    Public Property Vorname() As String Implements IAdresse.Vorname
        Get
            Return Me.m_XMLPart.Vorname
        End Get
        Set(ByVal Value As String)
            Me.m_XMLPart.Vorname = Value
        End Set
    End Property

    Public Property Ort() As String Implements IAdresse.Ort
        Get
            Return Me.m_XMLPart.Ort
        End Get
        Set(ByVal Value As String)
            Me.m_XMLPart.Ort = Value
        End Set
    End Property

    Public Property PLZ() As String Implements IAdresse.PLZ
        Get
            Return Me.m_XMLPart.PLZ
        End Get
        Set(ByVal Value As String)
            Me.m_XMLPart.PLZ = Value
        End Set
    End Property

    Public Property Strasse() As String Implements IAdresse.Strasse
        Get
            Return Me.m_XMLPart.Strasse
        End Get
        Set(ByVal Value As String)
            Me.m_XMLPart.Strasse = Value
        End Set
    End Property

    Public Property Firma() As String Implements IAdresse.Firma
        Get
            Return Me.m_XMLPart.Firma
        End Get
        Set(ByVal Value As String)
            Me.m_XMLPart.Firma = Value
        End Set
    End Property

    Public Property Firma1() As String Implements IAdresse.Firma1
        Get
            Return Me.m_XMLPart.Firma1
        End Get
        Set(ByVal Value As String)
            Me.m_XMLPart.Firma1 = Value
        End Set
    End Property

    Public Property Stellung() As String Implements IAdresse.Stellung
        Get
            Return Me.m_XMLPart.Stellung
        End Get
        Set(ByVal Value As String)
            Me.m_XMLPart.Stellung = Value
        End Set
    End Property

    Public Property Geburtsdatum() As Date Implements IAdresse.Geburtsdatum
        Get
            Return Me.m_XMLPart.Geburtsdatum
        End Get
        Set(ByVal Value As Date)
            Me.m_XMLPart.Geburtsdatum = Value
        End Set
    End Property

    Public Property FirmaVoran() As Boolean Implements IAdresse.FirmaVoran
        Get
            Return Me.m_XMLPart.FirmaVoran
        End Get
        Set(ByVal Value As Boolean)
            Me.m_XMLPart.FirmaVoran = Value
        End Set
    End Property

    Public Property Geschlecht() As Visite.Geschlechter Implements Visite.IAdresse.Geschlecht
        Get
            Return Me.m_XMLPart.Geschlecht
        End Get

        Set(ByVal Value As Visite.Geschlechter)
            Me.m_XMLPart.Geschlecht = Value
        End Set
    End Property

    Public Property Titel() As String Implements IAdresse.Titel
        Get
            Return Me.m_XMLPart.Titel
        End Get
        Set(ByVal Value As String)
            Me.m_XMLPart.Titel = Value
        End Set
    End Property

    Public Property Briefanrede() As String Implements IAdresse.Briefanrede
        Get
            Return Me.m_XMLPart.Briefanrede
        End Get
        Set(ByVal Value As String)
            Me.m_XMLPart.Briefanrede = Value
        End Set
    End Property

    Public ReadOnly Property FonFax() As FonFaxListe Implements IAdresse.FonFax
        Get
            Return Me.m_XMLPart.FonFax
        End Get
    End Property

    Public Property AdressAnsicht() As String Implements IAdresse.AdressAnsicht
        Get
            Return Me.m_XMLPart.AdressAnsicht
        End Get
        Set(ByVal Value As String)

        End Set
    End Property

    Public Property Anredevorschlaege() As AnredeVorschlagsListe Implements IAdresse.Anredevorschlaege
        Get
            Return Me.m_XMLPart.Anredevorschlaege
        End Get
        Set(ByVal Value As AnredeVorschlagsListe)

        End Set
    End Property

    Public Property Kuerzel() As String Implements IAdresse.Kuerzel
        Get
            Return Me.m_XMLPart.Kuerzel
        End Get
        Set(ByVal Value As String)

        End Set
    End Property
#End Region

End Class
