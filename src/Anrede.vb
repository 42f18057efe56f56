' Describes one title used to pick a letter salutation: the title text, its male and female
' openings, alternative spellings to look for in an address, and whether the surname follows the
' opening. Entries load from an XML element's attributes plus its Synonym child elements, and
' Write_XML writes them back in the same shape. CBool reads back the "True"/"False" text that
' Boolean.ToString writes. Setters raise change events, and the Titel setter also rebuilds both
' openings.
Imports System.Xml

Public Class Anrede

    Private m_Titel As String = ""
    ''' <summary>
    ''' Synonyme returns this list by reference, so callers fill it directly.
    ''' </summary>
    Private m_Synonyme As New List(Of String)
    Private m_Anredemaennlich As String = ""
    Private m_Anredeweiblich As String = ""
    Private m_mitNachname As Boolean = True
    Public Event TitelGeaendert()
    Public Event AnredeMaennlichGeaendert()
    Public Event AnredeWeiblichGeaendert()

    Public Sub New()

    End Sub

    Public Sub New(ByVal Titel As String, ByVal Anredemaennlich As String, ByVal Anredeweiblich As String, ByVal mitNachname As Boolean)

        m_Titel = Titel
        m_Anredemaennlich = Anredemaennlich
        m_Anredeweiblich = Anredeweiblich
        m_mitNachname = mitNachname

    End Sub

    Public Sub New(ByVal Nd As XmlNode)

        ' The attribute indexer returns Nothing for a missing attribute, so all four attributes
        ' must exist or .Value throws.
        m_Titel = Nd.Attributes("Titel").Value
        m_Anredemaennlich = Nd.Attributes("Anredemaennlich").Value
        m_Anredeweiblich = Nd.Attributes("Anredeweiblich").Value
        m_mitNachname = CBool(Nd.Attributes("MitNachname").Value)
        For Each Nd_Kind As XmlNode In Nd.ChildNodes
            If Nd_Kind.Name = "Synonym" Then
                m_Synonyme.Add(Nd_Kind.Attributes("Text").Value)
            End If
        Next

    End Sub

#Region "Eigenschaften"
    Public Property Titel() As String
        Get
            Return m_Titel
        End Get
        Set(ByVal value As String)
            ' An empty title is stored as "???", so the rebuilt openings read "Sehr geehrter Herr
            ' ???".
            If value = "" Then
                m_Titel = "???"
            Else
                m_Titel = value
            End If
            ' Openings set earlier are overwritten: Titel = "Rektor" gives "Sehr geehrter Herr
            ' Rektor" and "Sehr geehrte Frau Rektor", so set AnredeMaennlich or AnredeWeiblich
            ' afterwards if other forms are wanted.
            m_Anredemaennlich = "Sehr geehrter Herr " & m_Titel
            m_Anredeweiblich = "Sehr geehrte Frau " & m_Titel
            RaiseEvent TitelGeaendert()
        End Set
    End Property
    Public ReadOnly Property Synonyme() As List(Of String)
        Get
            Return m_Synonyme
        End Get
    End Property
    Public Property AnredeMaennlich() As String
        Get
            Return m_Anredemaennlich
        End Get
        Set(ByVal value As String)
            m_Anredemaennlich = value
            RaiseEvent AnredeMaennlichGeaendert()
        End Set
    End Property
    Public Property AnredeWeiblich() As String
        Get
            Return m_Anredeweiblich
        End Get
        Set(ByVal value As String)
            m_Anredeweiblich = value
            RaiseEvent AnredeWeiblichGeaendert()
        End Set
    End Property
    Public Property MitNachname() As Boolean
        Get
            Return m_mitNachname
        End Get
        Set(ByVal value As Boolean)
            m_mitNachname = value
            RaiseEvent TitelGeaendert()
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Builds a preview with a fixed sample surname: the opening "Sehr geehrter Herr Professor"
    ''' yields "Sehr geehrter Herr Professor Mustermann,", or "Sehr geehrter Herr Professor," when
    ''' MitNachname is False.
    ''' </summary>
    Public Function MusterAnredeMaennlich() As String

        If m_mitNachname Then
            Return m_Anredemaennlich & " Mustermann,"
        Else
            Return m_Anredemaennlich & ","
        End If

    End Function

    Public Function MusterAnredeWeiblich() As String

        If m_mitNachname Then
            Return m_Anredeweiblich & " Mustermann,"
        Else
            Return m_Anredeweiblich & ","
        End If

    End Function

    Public Overrides Function ToString() As String

        Return m_Titel

    End Function

    ''' <summary>
    ''' Writes into an element the caller has already opened; the attributes go before the Synonym
    ''' children because XmlTextWriter cannot add attributes once a child element has started.
    ''' </summary>
    Public Sub Write_XML(ByVal writer As XmlTextWriter)

        writer.WriteAttributeString("Titel", m_Titel)
        writer.WriteAttributeString("Anredemaennlich", m_Anredemaennlich)
        writer.WriteAttributeString("Anredeweiblich", m_Anredeweiblich)
        writer.WriteAttributeString("MitNachname", m_mitNachname.ToString)
        For Each Syn As String In m_Synonyme
            writer.WriteStartElement("Synonym")
            writer.WriteAttributeString("Text", Syn)
            writer.WriteEndElement()
        Next

    End Sub

End Class
