Public Interface IAdresse

    Property Nachname() As String
    Property Vorname() As String
    Property Ort() As String
    Property PLZ() As String
    Property Strasse() As String
    Property Firma() As String
    Property Firma1() As String
    Property Stellung() As String
    ''' <summary>
    ''' Date is a value type, so an unknown birth date cannot be Nothing; it reads as the
    ''' default date.
    ''' </summary>
    Property Geburtsdatum() As Date
    Property FirmaVoran() As Boolean
    Property Geschlecht() As Geschlechter
    Property Titel() As String
    Property Briefanrede() As String
    ''' <summary>
    ''' Read-only: callers edit the entries of this list but cannot replace the list itself.
    ''' </summary>
    ReadOnly Property FonFax() As FonFaxListe
    Property Kuerzel() As String


    'Benötigt für Adressenliste
    Property AdressAnsicht() As String

    Property Anredevorschlaege() As AnredeVorschlagsListe


    ' Wichtiges Event für die Adressenliste!!
    Event Geschlecht_Geaendert()
    Event Kuerzel_Geaendert()
    Event AdressAnsicht_Geaendert() ' Wenn der Begriff unter dem die Adresse aufgelistet wird sich ändert
    Event AnredeVorschlaege_Geaendert()
    Event BriefAnrede_Geaendert()
    Event BriefAnrede_AutomatischGeaendert()


End Interface
