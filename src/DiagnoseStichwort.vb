' Holds one diagnosis keyword as a single text. It can be built with a placeholder, from a value,
' as a copy, or from an XML node's Wort attribute, which WriteXML writes back.
Imports System.Xml

Public Class DiagnoseStichwort

#Region "Konstruktoren"
    Public Sub New()
        MyBase.New()
        m_Wort = "Neues Diagnose-Stichwort"
    End Sub 'New

    Public Sub New(ByVal Nd As XmlNode)
        MyBase.New()
        m_Wort = Nd.Attributes("Wort").Value
    End Sub 'New

    Public Sub WriteXML(ByVal Writer As XmlTextWriter)
        Writer.WriteAttributeString("Wort", m_Wort)
    End Sub 'WriteXML


    Public Sub New(ByVal Wort As String)
        MyBase.New()
        m_Wort = Wort
    End Sub 'New


    Public Sub New(ByVal Original As DiagnoseStichwort)
        MyBase.New()
        m_Wort = Original.Wort
    End Sub 'New
#End Region

#Region "Properties"
    Private m_Wort As String = ""
    Public Property Wort() As String
        Get
            Return m_Wort
        End Get
        Set(ByVal Value As String)
            m_Wort = Value
        End Set
    End Property
#End Region

#Region "Methods"

    ''' <summary>
    ''' Returning the word makes list controls display the keyword text.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return m_Wort
    End Function
#End Region
End Class
