' Holds one findings keyword: a long word, a short name, and two flags that mark it as a mandatory
' examination and as shown in the yesterday/today/tomorrow overview. It can be built empty with
' placeholder texts, from explicit values, as a copy of another instance, or from an XML node
' carrying the four attributes that WriteXML writes. ToString gives the short name, which is what
' list controls display.
Imports System.Xml

Public Class BefundStichwort

#Region "Konstruktoren"
    Public Sub New()
        MyBase.New()
        m_Wort = "Neues Befund-Stichwort"
        m_KurzWort = "Neue Befund-Kurzbezeichnung"
    End Sub 'New

    ''' <summary>
    ''' All four attributes must be present. The two flag attributes are converted from the
    ''' "True"/"False" text that WriteXML produces with Boolean.ToString.
    ''' </summary>
    Public Sub New(ByVal Nd As XmlNode)
        MyBase.New()
        m_Wort = Nd.Attributes("Wort").Value
        m_KurzWort = Nd.Attributes("KurzWort").Value
        m_IstPflichtUntersuchung = Nd.Attributes("IstPflichtUntersuchung").Value
        m_GHMAnzeige = Nd.Attributes("GHMAnzeige").Value
    End Sub 'New

    ''' <summary>
    ''' Writes only attributes, so the caller must open the element first and close it afterwards,
    ''' as BefundStichwortListe.Write_XML does.
    ''' </summary>
    Public Sub WriteXML(ByVal Writer As XmlTextWriter)
        Writer.WriteAttributeString("Wort", m_Wort)
        Writer.WriteAttributeString("KurzWort", m_KurzWort)
        Writer.WriteAttributeString("IstPflichtUntersuchung", m_IstPflichtUntersuchung.ToString)
        Writer.WriteAttributeString("GHMAnzeige", m_GHMAnzeige.ToString)
    End Sub 'WriteXML

    Public Sub New(ByVal Wort As String, _
                   ByVal KurzWort As String, _
                   ByVal IstPflichtUntersuchung As Boolean, _
                   ByVal GHMAnzeige As Boolean)
        MyBase.New()
        m_Wort = Wort
        m_KurzWort = KurzWort
        m_IstPflichtUntersuchung = IstPflichtUntersuchung
        m_GHMAnzeige = GHMAnzeige
    End Sub 'New

    ''' <summary>
    ''' Copies every field, so the copy can be edited without changing the original.
    ''' </summary>
    Public Sub New(ByVal Original As BefundStichwort)
        MyBase.New()
        m_Wort = Original.Wort
        m_KurzWort = Original.KurzWort
        m_IstPflichtUntersuchung = Original.IstPflichtUntersuchung
        m_GHMAnzeige = Original.GHMAnzeige
    End Sub 'New
#End Region

#Region "Properties"
    Private m_KurzWort As String = ""
    Public Property Wort() As String
        Get
            Return m_Wort
        End Get
        Set(ByVal Value As String)
            m_Wort = Value
        End Set
    End Property

    Private m_Wort As String = ""
    Public Property KurzWort() As String
        Get
            Return m_KurzWort
        End Get
        Set(ByVal Value As String)
            m_KurzWort = Value
        End Set
    End Property

    Private m_IstPflichtUntersuchung As Boolean = False
    Public Property IstPflichtUntersuchung() As Boolean
        Get
            Return m_IstPflichtUntersuchung
        End Get
        Set(ByVal Value As Boolean)
            m_IstPflichtUntersuchung = Value
        End Set
    End Property

    Private m_GHMAnzeige As Boolean = False
    Public Property GHMAnzeige() As Boolean
        Get
            Return m_GHMAnzeige
        End Get
        Set(ByVal Value As Boolean)
            m_GHMAnzeige = Value
        End Set
    End Property

#End Region

#Region "Methods"

    Public Overrides Function ToString() As String
        Return m_KurzWort
    End Function

#End Region
End Class
