' Keeps an ordered list of salutation titles and turns an address into suggested salutations. The
' list is filled either with built-in defaults or from the Anrede child elements of an XML node,
' and Write_XML wraps each entry in an Anrede element so that constructor can read it back.
' CreateAnreden searches the entries held in DataProvider.Anreden, not this instance, so the first
' match in that list decides the preferred salutation. AnredeVorschlagsListe carries the result:
' all suggestions in order, plus the preferred one.
Imports System.Xml

Public Class AnredeListe
    Inherits Generic.List(Of Anrede)

    Public Event Geaendert()

    Public Sub New()

        Me.Standard_Anreden_Herstellen()

    End Sub

    ''' <summary>
    ''' Loads only what the XML holds, with no defaults and no Geaendert event; a node with no
    ''' Anrede children gives an empty list.
    ''' </summary>
    Public Sub New(ByVal Nd As XmlNode)

        For Each Nd_Kind As XmlNode In Nd.ChildNodes
            If Nd_Kind.Name = "Anrede" Then Me.Add(New Anrede(Nd_Kind))
        Next

    End Sub

    Public Sub Write_XML(ByVal Writer As XmlTextWriter)

        For Each A As Anrede In Me
            Writer.WriteStartElement("Anrede")
            A.Write_XML(Writer)
            Writer.WriteEndElement()
        Next

    End Sub

    ''' <summary>
    ''' Impersonal addresses get three group salutations. Otherwise a matched title entry, if any,
    ''' supplies the first and preferred suggestion, followed by the surname form, the colleague
    ''' form and, when a first name exists, a first-name form. Any Geschlecht other than maennlich
    ''' or unpersoenlich gets the female forms.
    ''' </summary>
    Public Function CreateAnreden(ByVal Adresse As Adresse) As AnredeVorschlagsListe

        Dim Vorschlaege As New AnredeVorschlagsListe
        If Adresse.Geschlecht = Geschlechter.unpersoenlich Then
            Vorschlaege.Anreden.Add("Sehr geehrte Damen und Herren,")
            Vorschlaege.Anreden.Add("Sehr geehrte Kollegen,")
            Vorschlaege.Anreden.Add("Liebe Kollegen,")
            Vorschlaege.OptimalAnrede = Vorschlaege.Anreden(0)
        Else
            Dim Anrede_gefunden As Boolean = False
            ' These fields are joined with spaces and searched as case-sensitive substrings, which
            ' is why entries list both "Arzt" and "arzt". It is also why short synonyms such as
            ' "RA" or "SR" match wherever those letters occur.
            Dim Adressstring As String = (Adresse.Firma & " " & Adresse.Firma1 & " " & Adresse.Stellung & " " & Adresse.Titel & " " & Adresse.Nachname)
            Dim Anrede As New Anrede
            For Each AnredeTyp As Anrede In DataProvider.Anreden
                ' An entry's Titel is tested before its synonyms, and the first entry in list
                ' order with any hit wins. An entry with an empty Titel would match every address,
                ' because IndexOf("") returns 0.
                If Adressstring.IndexOf(AnredeTyp.Titel) > -1 Then
                    Anrede = AnredeTyp
                    Anrede_gefunden = True
                    Exit For
                End If
                For Each Syn As String In AnredeTyp.Synonyme
                    If Adressstring.IndexOf(Syn) > -1 Then
                        Anrede = AnredeTyp
                        Anrede_gefunden = True
                        ' This Exit For leaves only the synonym loop; the flag check below stops
                        ' the outer loop.
                        Exit For
                    End If
                Next
                If Anrede_gefunden Then Exit For
            Next
            If Anrede_gefunden Then
                Dim OptimaleAnrede As String
                If Adresse.Geschlecht = Geschlechter.maennlich Then
                    OptimaleAnrede = Anrede.AnredeMaennlich
                Else
                    OptimaleAnrede = Anrede.AnredeWeiblich
                End If
                ' Example: a male address with Titel "Prof. Dr. med." and Nachname "Mustermann"
                ' hits the synonym "Prof." of the default Professor entry. That gives "Sehr
                ' geehrter Herr Professor Mustermann,"; the later Doktor entry is never reached.
                If Anrede.MitNachname Then OptimaleAnrede = OptimaleAnrede & " " & Adresse.Nachname
                OptimaleAnrede = OptimaleAnrede & ","
                Vorschlaege.Anreden.Add(OptimaleAnrede)
                Vorschlaege.OptimalAnrede = OptimaleAnrede
            End If
            Dim Anredestring As String
            ' The surname form is always offered, and it becomes the preferred salutation when no
            ' title matched.
            If Not Adresse.Nachname = "" Then
                If Adresse.Geschlecht = Geschlechter.maennlich Then
                    Anredestring = "Sehr geehrter Herr " & Adresse.Nachname & ","
                Else
                    Anredestring = "Sehr geehrte Frau " & Adresse.Nachname & ","
                End If
            Else
                If Adresse.Geschlecht = Geschlechter.maennlich Then
                    Anredestring = "Sehr geehrter Herr,"
                Else
                    Anredestring = "Sehr geehrte Frau,"
                End If
            End If
            If Not Vorschlaege.Anreden.Contains(Anredestring) Then Vorschlaege.Anreden.Add(Anredestring)
            If Vorschlaege.OptimalAnrede = "" Then Vorschlaege.OptimalAnrede = Anredestring

            If Adresse.Geschlecht = Geschlechter.maennlich Then
                Anredestring = "Sehr geehrter Herr Kollege,"
            Else
                Anredestring = "Sehr geehrte Frau Kollegin,"
            End If
            ' The default Arzt entry has MitNachname False and the opening "Sehr geehrter Herr
            ' Kollege". A matched male doctor therefore already has "Sehr geehrter Herr Kollege,",
            ' and this check keeps it from appearing twice.
            If Not Vorschlaege.Anreden.Contains(Anredestring) Then Vorschlaege.Anreden.Add(Anredestring)

            ' The first-name form is added without a duplicate check, and an empty first name adds
            ' nothing.
            If Not Adresse.Vorname = "" Then
                If Adresse.Geschlecht = Geschlechter.maennlich Then
                    Vorschlaege.Anreden.Add("Lieber " & Adresse.Vorname & ",")
                Else
                    Vorschlaege.Anreden.Add("Liebe " & Adresse.Vorname & ",")
                End If
            End If
        End If
        Return Vorschlaege

    End Function

    ''' <summary>
    ''' Replaces all entries with the defaults. Order matters for matching: Chefarzt and Oberarzt
    ''' come before Arzt, whose synonym "arzt" would otherwise claim them, and Privatdozent comes
    ''' before Dozent, whose "Doz." and "Dozent" occur in "Priv.-Doz." and "Privat-Dozent".
    ''' </summary>
    Public Sub Standard_Anreden_Herstellen()

        Clear()

        Dim Anrede As New Anrede("Professor", "Sehr geehrter Herr Professor", "Sehr geehrte Frau Professor", True)
        Anrede.Synonyme.Add("Prof.") : Anrede.Synonyme.Add("Professor") : Anrede.Synonyme.Add("Professorin")
        Add(Anrede)
        Anrede = New Anrede("Chefarzt", "Sehr geehrter Herr Chefarzt", "Sehr geehrte Frau Chefarzt", True)
        Anrede.Synonyme.Add("ChA") : Anrede.Synonyme.Add("Chefarzt") : Anrede.Synonyme.Add("Chefärztin")
        Anrede.Synonyme.Add("ChÄ") : Anrede.Synonyme.Add("ChA.") : Anrede.Synonyme.Add("ChÄ.")
        Add(Anrede)
        Anrede = New Anrede("Oberarzt", "Sehr geehrter Herr Oberarzt", "Sehr geehrte Frau Oberarzt", True)
        Anrede.Synonyme.Add("OA") : Anrede.Synonyme.Add("OÄ") : Anrede.Synonyme.Add("OA.") : Anrede.Synonyme.Add("OÄ.")
        Anrede.Synonyme.Add("Oberarzt") : Anrede.Synonyme.Add("Oberärztin")
        Add(Anrede)
        Anrede = New Anrede("Privatdozent", "Sehr geehrter Herr Privatdozent", "Sehr geehrte Frau Privatdozent", True)
        Anrede.Synonyme.Add("PD") : Anrede.Synonyme.Add("Privatdozentin") : Anrede.Synonyme.Add("P.D.")
        Anrede.Synonyme.Add("Privat-Dozent") : Anrede.Synonyme.Add("Priv.Doz.") : Anrede.Synonyme.Add("Priv.-Doz.")
        Anrede.Synonyme.Add("Priv-Doz.") : Anrede.Synonyme.Add("Priv-Doz") : Anrede.Synonyme.Add("Privatdozent")
        Add(Anrede)
        Anrede = New Anrede("Dozent", "Sehr geehrter Herr Dozent", "Sehr geehrte Frau Dozent", True)
        Anrede.Synonyme.Add("Doz.") : Anrede.Synonyme.Add("Dozent") : Anrede.Synonyme.Add("Dozentin")
        Add(Anrede)
        Anrede = New Anrede("Medizinalrat", "Sehr geehrter Herr Medizinalrat", "Sehr geehrte Frau Medizinalrat", True)
        Anrede.Synonyme.Add("MR") : Anrede.Synonyme.Add("Medizinalrat")
        Add(Anrede)
        Anrede = New Anrede("Sanitätsrat", "Sehr geehrter Herr Sanitätsrat", "Sehr geehrte Frau Sanitätsrat", True)
        Anrede.Synonyme.Add("SR") : Anrede.Synonyme.Add("Sanitätsrätin") : Anrede.Synonyme.Add("Sanitätsrat")
        Add(Anrede)
        ' Doktor follows the more specific titles, so an address with "Prof. Dr." or "OA Dr."
        ' resolves to Professor or Oberarzt instead.
        Anrede = New Anrede("Doktor", "Sehr geehrter Herr Dr.", "Sehr geehrte Frau Dr.", True)
        Anrede.Synonyme.Add("Dr.") : Anrede.Synonyme.Add("Doktor")
        Add(Anrede)
        Anrede = New Anrede("Dezernent", "Sehr geehrter Herr Dezernent", "Sehr geehrte Frau Dezernentin", True)
        Anrede.Synonyme.Add("Dez.") : Anrede.Synonyme.Add("Dezernent") : Anrede.Synonyme.Add("Dezernentin")
        Add(Anrede)
        Anrede = New Anrede("Richter", "Sehr geehrter Herr Richter", "Sehr geehrte Frau Richterin", True)
        Anrede.Synonyme.Add("Richter") : Anrede.Synonyme.Add("Richterin")
        Add(Anrede)
        Anrede = New Anrede("Rechtsanwalt", "Sehr geehrter Herr Rechtsanwalt", "Sehr geehrte Frau Rechtsanwalt", True)
        Anrede.Synonyme.Add("Rechtsanwalt") : Anrede.Synonyme.Add("Rechtsanwältin") : Anrede.Synonyme.Add("RA")
        Anrede.Synonyme.Add("RA.")
        Add(Anrede)
        Anrede = New Anrede("Arzt", "Sehr geehrter Herr Kollege", "Sehr geehrte Frau Kollegin", False)
        Anrede.Synonyme.Add("Arzt") : Anrede.Synonyme.Add("arzt") : Anrede.Synonyme.Add("ärztin")
        Anrede.Synonyme.Add("Ärztin") : Anrede.Synonyme.Add("DM") : Anrede.Synonyme.Add("Dipl.-med.")
        Anrede.Synonyme.Add("dipl.-med.") : Anrede.Synonyme.Add("dipl-med") : Anrede.Synonyme.Add("dipl.med.")
        Anrede.Synonyme.Add("Dipl.med.") : Anrede.Synonyme.Add("Dipl-med.") : Anrede.Synonyme.Add("Dipl-med")
        Anrede.Synonyme.Add("Internist") : Anrede.Synonyme.Add("Allgemeinmed")
        Add(Anrede)
        Anrede = New Anrede("Direktor", "Sehr geehrter Herr Direktor", "Sehr geehrte Frau Direktor", True)
        Anrede.Synonyme.Add("Direktorin") : Anrede.Synonyme.Add("Dir.") : Anrede.Synonyme.Add("Direktor")
        Add(Anrede)
        Anrede = New Anrede("Pastor", "Sehr geehrter Herr Pastor", "Sehr geehrte Frau Pastorin", False)
        Anrede.Synonyme.Add("Pastor") : Anrede.Synonyme.Add("Pastorin")
        Add(Anrede)
        Anrede = New Anrede("Pfarrer", "Sehr geehrter Herr Pfarrer", "Sehr geehrte Frau Pfarrer", True)
        Anrede.Synonyme.Add("Pfarrer") : Anrede.Synonyme.Add("Pfarrerin")
        Add(Anrede)

        ' Raised once after the whole set is rebuilt, not once per Add.
        RaiseEvent Geaendert()

    End Sub

    ''' <summary>
    ''' List(Of T) methods such as Add or Remove raise no event, so code that edits the list or its
    ''' entries calls this to notify Geaendert listeners.
    ''' </summary>
    Public Sub RaiseGeaendert()

        RaiseEvent Geaendert()

    End Sub

End Class

Public Class AnredeVorschlagsListe

    Private m_Anreden As New List(Of String)
    Private m_OptimalAnrede As String = ""

    Public ReadOnly Property Anreden() As List(Of String)
        Get
            Return m_Anreden
        End Get
    End Property

    Public Property OptimalAnrede() As String
        Get
            Return m_OptimalAnrede
        End Get
        Set(ByVal value As String)
            m_OptimalAnrede = value
        End Set
    End Property

    ''' <summary>
    ''' Two lists count as equal only when they hold the same strings in the same order and have the
    ''' same preferred salutation. The count test runs first so the index loop cannot run past
    ''' Other's list.
    ''' </summary>
    Public Function IstGleich(ByVal Other As AnredeVorschlagsListe) As Boolean

        If Not m_Anreden.Count = Other.Anreden.Count Then Return False
        If Not m_OptimalAnrede = Other.OptimalAnrede Then Return False

        For i As Integer = 0 To m_Anreden.Count - 1
            If Not m_Anreden(i) = Other.Anreden(i) Then Return False
        Next
        Return True

    End Function

End Class
